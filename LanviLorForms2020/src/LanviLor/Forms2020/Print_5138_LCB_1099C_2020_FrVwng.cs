using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// Fills the one-per-page template and either prints it or returns it as a PDF stream.
    /// </summary>
    [FormType("1099-C")]
    [FormYear(2020)]
    [Print("5138_LCB-1099C-2020-FrVwng.pdf")]
    public class Print_5138_LCB_1099C_2020_FrVwng : IPrint
    {
        public const string RESOURCE_NAME = "85d31cb8-6281-4afd-9d45-6e4a29685670";
        public const int FORMS_PER_PAGE = 1;
        /// <summary>
        /// Keeps, in input order, the objects whose runtime type implements I_1099_C, and drops the
        /// rest. A null element throws on GetType.
        /// </summary>
        public List<I_1099_C> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1099_C);
            var printItems = objects.Where(q => t.IsAssignableFrom(q.GetType()))
                               .Select(q => (I_1099_C)q).ToList<I_1099_C>();
            return printItems;
        }
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var printObjects = ExtractOperableItems(forms);
            // Input with no 1099-C records fails here, before the template resource is opened.
            if (printObjects.Count == 0) { throw new Exception("No printable forms found"); }
            var datas = new List<List<FieldData>>();
			foreach (var form in printObjects)
			{
			   var data1 = form as _1099_C;
				var fieldData1 = data1.ToFieldData();
				datas.Add(fieldData1);
			}
            // With 1 per page, both form kinds give one page per record, and every '#' name ends
            // in 1. For example, "Amount#" becomes "Amount#1".
            var finalData = FillFormsData(datas, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single);
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            // GetManifestResourceStream returns null when no embedded resource has exactly this
            // name.
            Stream resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generate = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Continuous);
			// fill in the form with all the data
      foreach (List<FieldData> data in finalData)
            {
                generate.ApplyDataToPage(data);
            }
            // unfortunately, we must use a temp file, and then delete it after it has been read back.
            string tempFile = Path.GetTempFileName();
            generate.Save(tempFile);
            // The PDF is read fully into memory so the temp file can be deleted before returning.
            // The caller owns the returned stream.
            var retVal = new MemoryStream(File.ReadAllBytes(tempFile));
            retVal.Position = 0;
            File.Delete(tempFile);
            return retVal;
        }
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var printObjects = ExtractOperableItems(forms);
            if (printObjects.Count == 0) { throw new Exception("No printable forms found"); }
            var datas = new List<List<FieldData>>();
			foreach (var form in printObjects)
			{
			   var data1 = form as _1099_C;
				var fieldData1 = data1.ToFieldData();
				datas.Add(fieldData1);
			}
            var finalData = FillFormsData(datas, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single);
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            Stream resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			// create the Generate object, load/create the form
            Generate generate = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Continuous);
			// fill in the form with all the data
			foreach (List<FieldData> data in finalData)
            {
                generate.ApplyDataToPage(data);
            }
			// Obtain the file name that the PDF was saved to.
			List<string> files = generate.SaveToFiles();
			// print the filled-in form
			Render render = new Render(files,parameters.PrePrintedOffset,parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        // this routine fills the form data to the correct number of forms per page
        // it also is responsible for implementing how the forms will handle 
        // same borrower per page or multiple borrowers per page.
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var retVal = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var pageData in data)
                {
                    var newPageData = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in pageData)
                        {
                                // The rename is made on the clone, so the item from data is left
                                // as it was.
                                FieldData newItem = item.Clone();
                                // page 1 values will end with a "1".  The string stored in XFAGenerators is expected to
                                // end with "#".
                                if (newItem.Name.Contains("#"))
                                {
                                    newItem.Name = newItem.Name + i;
                                }
                                newPageData.Add(newItem);
                        }
                    }
                    retVal.Add(newPageData);
                }
            }
            else
            {
                // With 1 per page, the counter reaches the limit after every record. Each page is
                // then closed at once and the counter goes back to 1.
                int currentNumberOfForms = 1;
                List<FieldData> currentPageData = new List<FieldData>();
                foreach (var pageData in data)
                {
                    foreach (var item in pageData)
                    {
                            FieldData newItem = item.Clone();
                            // page 1 values will end with a "1".  The string stored in XFAGenerators is expected to
                            // end with "#".
                            if (newItem.Name.Contains("#"))
                            {
                                newItem.Name = newItem.Name + currentNumberOfForms;
                            }
                            currentPageData.Add(newItem);
                    }
                    if (currentNumberOfForms >= numberOfFormsPerPage)
                    {
                        retVal.Add(currentPageData);
                        currentNumberOfForms = 0;
                        currentPageData = new List<FieldData>();
                    }
                    currentNumberOfForms++;
                }
                // A page whose record had no fields stays empty and is dropped here.
                if (currentPageData.Count > 0)
                    retVal.Add(currentPageData);
            }
            return retVal;
        }
    }
}
