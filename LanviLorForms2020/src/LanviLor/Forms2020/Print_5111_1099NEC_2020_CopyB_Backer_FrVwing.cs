/*
 * Produces a filled PDF from 1099-NEC form objects using an embedded template, returning it either
 * as a stream or by printing. Both public methods filter the inputs to I_1099_NEC, convert each to
 * FieldData, and group the results into pages with FillFormsData. They then feed each page, in
 * order, to a Generate opened on the template. PrintToPDF round-trips through a temporary file
 * into memory, and Print saves files and passes their paths to Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FireFormData.Forms2020;
using FireFormInterfaces;


namespace LanviLor.Forms2020
{
    [Print("5111-1099NEC-2020_CopyB_Backer_FrVwing.pdf")]
	[FormType("1099-NEC")]
	[FormYear(2020)]
	public class Print_5111_1099NEC_2020_CopyB_Backer_FrVwing : IPrint
    {
        public const string RESOURCE_NAME = "c7f360af-8321-4263-9139-97d7708c39bf";
        /// <summary>
        /// One slot per page. In either mode each form fills a page alone and its "#" fields get
        /// suffix 1, so "Box1#" becomes "Box1#1".
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        /// <summary>
        /// Filters by runtime type, so only objects implementing I_1099_NEC pass, in their original
        /// order. A null entry throws on GetType.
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
                // For an I_1099_NEC that is not the concrete _1099_NEC the as-cast yields null,
                // and the ToFieldData call throws NullReferenceException.
                FireFormData.Forms2020._1099_NEC form1099NEC = form as FireFormData.Forms2020._1099_NEC;
                formsData1099.Add(form1099NEC.ToFieldData());
            }

            // The PayerRecBy_FirstDate form kind repeats each recipient across all slots of its
            // page; other kinds fill slots with successive forms.
            var recipients = FillFormsData(formsData1099, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.PayerRecBy_FirstDate);
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            // GetManifestResourceStream returns null when the assembly holds no resource by this
            // name.
            Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generator = new Generate(resource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Multiple);
            foreach (var data in recipients)
            {
                generator.ApplyDataToPage(data);
            }

            // Create temporary file
            var temporalFilepath = Path.GetTempFileName();
            generator.Save(temporalFilepath);

            // The bytes are copied into memory so the temporary file can be removed before
            // returning, and the stream is rewound for the caller.
            MemoryStream tempMemoryStream = new MemoryStream(File.ReadAllBytes(temporalFilepath));
            tempMemoryStream.Position = 0;

            // Delete temporal file
            File.Delete(temporalFilepath);

            return tempMemoryStream;
        }

		/// <summary>
		/// Follows PrintToPDF up to page application, then saves through SaveToFiles and gives the
		/// resulting paths, with the pre-printed offset and size offset, to Render for printing.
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
		/// Builds one FieldData list per page. Names containing "#" get the slot number appended,
		/// while other names are copied as they are. Each field is cloned, so the appended number
		/// changes only the copy and not the per-form input list.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, Int32 numberOfFormsPerPage, Boolean sameRecipientPerPage)
        {
            List<List<FieldData>> filledData = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var form in data)
                {
                    List<FieldData> formsPerPageData = new List<FieldData>();
                    // In same-recipient mode the whole field list is repeated per slot, with i,
                    // and so the suffix, running from 1 to numberOfFormsPerPage.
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

                    // With 1 per page this holds after every form, so each page is flushed at once
                    // and the counter goes 1, 0, then back to 1.
                    if (currentForm >= numberOfFormsPerPage)
                    {
                        filledData.Add(formsPerPageData);
                        currentForm = 0;
                        formsPerPageData = new List<FieldData>();
                    }
                    ++currentForm;
                }

                // Emits a trailing partial page; with one slot per page the list is always empty
                // here, so nothing is added.
                if (formsPerPageData.Count > 0)
                    filledData.Add(formsPerPageData);
            }
            return filledData;
        }
    }
}
