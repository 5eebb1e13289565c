/*
 * Fills an embedded PDF template with 1099-NEC values two forms to a page, then returns the
 * document as a stream or prints it. PrintToPDF and Print run the same steps: filter the inputs to
 * I_1099_NEC, turn each into FieldData, group them into pages with FillFormsData, and apply the
 * pages in order to a Generate over the template. Only the last step differs: a temporary file
 * read into memory versus files handed to Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FireFormData.Forms2020;
using FireFormInterfaces;


namespace LanviLor.Forms2020
{
    [Print("5111-1099NEC-2020_CopyB_Output.pdf")]
    [FormType("1099-NEC")]
	[FormYear(2020)]
	public class Print_5111_1099NEC_2020_CopyB_Output : IPrint
    {
        public const string RESOURCE_NAME = "40f36a70-581e-4c45-98a3-c3421b39eb60";
        /// <summary>
        /// Two slots per page. Same-recipient mode writes each form twice with suffixes 1 and 2.
        /// Otherwise forms are paired into slots 1 and 2, and an odd last form gets a page alone.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;
        /// <summary>
        /// Returns the objects whose runtime type implements I_1099_NEC, preserving order. GetType
        /// on a null entry throws.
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
				// The as-cast gives null unless the object is the concrete _1099_NEC, in which
				// case ToFieldData throws NullReferenceException.
				FireFormData.Forms2020._1099_NEC form1099NEC = form as FireFormData.Forms2020._1099_NEC;
				formsData1099.Add(form1099NEC.ToFieldData());
			}


			// True only for PayerRecBy_FirstDate, which puts one recipient in every slot of a
			// page. Otherwise forms are packed two to a page.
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

            // Reading the whole file into a MemoryStream detaches the result from disk so the file
            // can be deleted. Position 0 lets callers read from the start.
            MemoryStream tempMemoryStream = new MemoryStream(File.ReadAllBytes(temporalFilepath));
            tempMemoryStream.Position = 0;

            // Delete temporal file
            File.Delete(temporalFilepath);


            return tempMemoryStream;
        }

		/// <summary>
		/// Same pipeline as PrintToPDF through page application, after which SaveToFiles writes the
		/// output and Render prints those paths using the pre-printed offsets.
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
		/// Produces the per-page field lists handed to the generator. Each field is cloned; names
		/// containing "#" get the 1-based slot appended, and other names stay as they are.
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
                            // The suffix is added to the clone, so the source field keeps its name
                            // for the next slot or page.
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

                    // Example with three forms: the first two take slots 1 and 2, this check
                    // flushes that page, the counter goes to 0 and then 1, and the third form
                    // takes slot 1.
                    if (currentForm >= numberOfFormsPerPage)
                    {
                        filledData.Add(formsPerPageData);
                        currentForm = 0;
                        formsPerPageData = new List<FieldData>();
                    }
                    ++currentForm;
                }

                // Keeps the unfinished last page, such as a lone third form, and skips it when
                // empty.
                if (formsPerPageData.Count > 0)
                    filledData.Add(formsPerPageData);
            }
            return filledData;
        }
    }
}
