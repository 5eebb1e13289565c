/*
 * Fills an embedded PDF template with 1099-NEC data and either returns the filled document as a
 * stream or sends it to printing. PrintToPDF and Print share one path: ExtractOperableItems
 * filters the inputs, each form becomes a FieldData list, FillFormsData groups those lists into
 * pages, and a Generate built over the template receives each page in order. They differ only in
 * output: PrintToPDF reads a temporary file back into memory, while Print hands saved files to
 * Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FireFormData.Forms2020;
using FireFormInterfaces;


namespace LanviLor.Forms2020
{
    [Print("5111-1099NEC-2020_CopyB_Backer.pdf")]
	[FormType("1099-NEC")]
	[FormYear(2020)]
	public class Print_5111_1099NEC_2020_CopyB_Backer : IPrint
    {
        public const string RESOURCE_NAME = "4859f45d-881c-44d7-b5cc-7070fa20e844";
        /// <summary>
        /// Slots per page for FillFormsData. At 0, the same-recipient mode repeats no slots and
        /// yields an empty field list per form. The other mode still flushes after every form, so
        /// each form gets its own page with slot suffix 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;
        /// <summary>
        /// Keeps only objects whose runtime type implements I_1099_NEC, in input order. A null
        /// element throws when GetType is called on it.
        /// </summary>
        public List<FireFormInterfaces.Forms2020.I_1099_NEC> ExtractOperableItems(List<object> objects)
        {

            Type type = typeof(FireFormInterfaces.Forms2020.I_1099_NEC);
            List<FireFormInterfaces.Forms2020.I_1099_NEC> forms = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (FireFormInterfaces.Forms2020.I_1099_NEC)q).ToList();

            return forms;

        }
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<FireFormInterfaces.Forms2020.I_1099_NEC> forms1099NEC = ExtractOperableItems(forms);
            if (forms1099NEC.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            

            List<List<FieldData>> formsData1099 = new List<List<FieldData>>();

            foreach (FireFormInterfaces.Forms2020.I_1099_NEC form in forms1099NEC)
            {
                // The as-cast returns null for any I_1099_NEC implementation that is not
                // _1099_NEC, and ToFieldData then throws NullReferenceException.
                FireFormData.Forms2020._1099_NEC form1099NEC = form as FireFormData.Forms2020._1099_NEC;
                formsData1099.Add(form1099NEC.ToFieldData());
            }

            // PayerRecBy_FirstDate selects one recipient per page; any other form kind packs
            // consecutive forms into the page's slots.
            var recipients = FillFormsData(formsData1099, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.PayerRecBy_FirstDate);
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generator = new Generate(resource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Multiple);
            foreach (var data in recipients)
            {
                generator.ApplyDataToPage(data);
            }

            // Create temporary file
            var temporalFilepath = Path.GetTempFileName();
            generator.Save(temporalFilepath);

            // Copying the bytes into memory lets the temporary file be deleted before the stream
            // is returned. Position is set so reading starts at the first byte.
            MemoryStream tempMemoryStream = new MemoryStream(File.ReadAllBytes(temporalFilepath));
            tempMemoryStream.Position = 0;

            // Delete temporal file
            File.Delete(temporalFilepath);

            return tempMemoryStream;
        }

		/// <summary>
		/// Uses the same extraction, paging and page application as PrintToPDF, but writes output
		/// with SaveToFiles and passes those paths to Render with the pre-printed offsets from the
		/// parameters.
		/// </summary>
		public void Print(List<object> forms, PrintParameters parameters)
        {
			List<FireFormInterfaces.Forms2020.I_1099_NEC> forms1099NEC = ExtractOperableItems(forms);
			if (forms1099NEC.Count == 0)
			{
				throw new Exception("No printable forms found");
			}


			List<List<FieldData>> formsData1099 = new List<List<FieldData>>();

			foreach (FireFormInterfaces.Forms2020.I_1099_NEC form in forms1099NEC)
			{
				FireFormData.Forms2020._1099_NEC form1099NEC = form as FireFormData.Forms2020._1099_NEC;
				formsData1099.Add(form1099NEC.ToFieldData());
			}


			var recipients = FillFormsData(formsData1099, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.PayerRecBy_FirstDate);
			var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generator = new Generate(resource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Multiple);
            foreach (var data in recipients)
            {
                generator.ApplyDataToPage(data);
            }
            System.Collections.Generic.List<string> path = generator.SaveToFiles();

            Render print = new Render(path, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            print.PrintPdf();
		}
		/// <summary>
		/// Turns per-form field lists into per-page lists. A field whose name contains "#" gets its
		/// 1-based slot number appended, so "Box1#" in slot 2 becomes "Box1#2"; other fields are
		/// copied unchanged. Renaming is done on a clone, so the input field keeps its name for
		/// later slots.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, Int32 numberOfFormsPerPage, Boolean sameRecipientPerPage)
        {
            List<List<FieldData>> filledData = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var form in data)
                {
                    List<FieldData> formsPerPageData = new List<FieldData>();
                    for (var i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in form)
                        {
                            FieldData clone = field.Clone();
                            if (clone.Name.Contains("#"))
                            {
                                clone.Name += i;
                            }
                            formsPerPageData.Add(clone);
                        }
                    }
                    filledData.Add(formsPerPageData);
                }
            }
            else
            {
                Int32 currentForm = 1;
                List<FieldData> formsPerPageData = new List<FieldData>();
                foreach (var form in data)
                {
                    foreach (var field in form)
                    {
                        FieldData clone = field.Clone();
                        if (clone.Name.Contains("#"))
                        {
                            clone.Name += currentForm;
                        }
                        formsPerPageData.Add(clone);
                    }

                    // A full page is flushed and the counter set to 0 so the increment below
                    // restarts it at 1.
                    if (currentForm >= numberOfFormsPerPage)
                    {
                        filledData.Add(formsPerPageData);
                        currentForm = 0;
                        formsPerPageData = new List<FieldData>();
                    }
                    ++currentForm;
                }

                // A partly filled last page is kept, but an empty one is dropped, so a form count
                // that is an exact multiple adds no blank page.
                if (formsPerPageData.Count > 0)
                    filledData.Add(formsPerPageData);
            }
            return filledData;
        }
    }
}
