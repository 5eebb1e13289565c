/*
 * Generates a 1099-NEC PDF from an embedded template with two forms per page, returning it as a
 * stream or printing it. Both PrintToPDF and Print filter the inputs to I_1099_NEC, convert each
 * to FieldData, and group the lists into pages with FillFormsData. They then apply each page in
 * order to a Generate over the template. PrintToPDF then reads a saved temporary file into memory,
 * and Print saves files and passes their paths to Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FireFormData.Forms2020;
using FireFormInterfaces;


namespace LanviLor.Forms2020
{
    [Print("5112-1099NEC-2020_CopyC_Output.pdf")]
	[FormType("1099-NEC")]
	[FormYear(2020)]
    public class Print_5112_1099NEC_2020_CopyC_Output : IPrint
    {
        /// <summary>
        /// Manifest resource name of the template both public methods load.
        /// </summary>
        public const string RESOURCE_NAME = "56255878-8252-4a82-b3f6-2f7a81ddf86d";
        /// <summary>
        /// Two slots per page. Packed, five forms give pages of forms 1 and 2, forms 3 and 4, and
        /// form 5 alone. In same-recipient mode each form fills both slots of its own page.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;
        /// <summary>
        /// Only objects whose runtime type implements I_1099_NEC are kept, in input order. A null
        /// entry throws on GetType.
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
                // If the object implements I_1099_NEC but is not _1099_NEC, the as-cast yields
                // null and ToFieldData throws NullReferenceException.
                FireFormData.Forms2020._1099_NEC form1099NEC = form as FireFormData.Forms2020._1099_NEC;
                formsData1099.Add(form1099NEC.ToFieldData());
            }

            // The third argument is true only for PayerRecBy_FirstDate, which repeats each form
            // across its page's slots.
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
            // Path.GetTempFileName has already created an empty file at this path, and Save writes
            // the filled PDF into it.
            generator.Save(temporalFilepath);

            // The bytes are held in memory so the temporary file can be deleted, and the stream is
            // rewound before it is returned.
            MemoryStream tempMemoryStream = new MemoryStream(File.ReadAllBytes(temporalFilepath));
            tempMemoryStream.Position = 0;

            // Delete temporal file
            File.Delete(temporalFilepath);


            return tempMemoryStream;
        }

		/// <summary>
		/// Repeats the PrintToPDF steps up to page application, then uses SaveToFiles and sends the
		/// paths, with the pre-printed offset and size offset, to Render.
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
		/// Maps per-form field lists to per-page lists. Fields with "#" in their name are cloned
		/// and given the 1-based slot number, so "Box1#" in slot 2 becomes "Box1#2". Other fields
		/// are cloned unchanged.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, Int32 numberOfFormsPerPage, Boolean sameRecipientPerPage)
        {
            List<List<FieldData>> filledData = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var form in data)
                {
                    List<FieldData> formsPerPageData = new List<FieldData>();
                    // One pass per slot, from 1 to numberOfFormsPerPage, each appending a renamed
                    // copy of the same form's fields.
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

                    // When the page's last slot is used, the page is flushed. The counter is set
                    // to 0 so the increment below makes it 1 for the next page.
                    if (currentForm >= numberOfFormsPerPage)
                    {
                        filledData.Add(formsPerPageData);
                        currentForm = 0;
                        formsPerPageData = new List<FieldData>();
                    }
                    ++currentForm;
                }

                // A leftover partial page, such as a fifth form, is still emitted, while an empty
                // list is dropped.
                if (formsPerPageData.Count > 0)
                    filledData.Add(formsPerPageData);
            }
            return filledData;
        }
    }
}
