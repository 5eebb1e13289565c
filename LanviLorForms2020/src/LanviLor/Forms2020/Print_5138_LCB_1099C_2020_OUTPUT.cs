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
    /// Fills the three-per-page 1099-C template and either prints it or returns it as a PDF stream.
    /// The page layout is built by FillFormsData before any data is applied.
    /// </summary>
    [FormType("1099-C")]
    [FormYear(2020)]
    [Print("5138_LCB-1099C-2020-OUTPUT.pdf")]
    public class Print_5138_LCB_1099C_2020_OUTPUT : IPrint
    {
        public const string RESOURCE_NAME = "9335ba5c-9b1c-4fa4-8e06-448b6edbeb5b";
        public const int FORMS_PER_PAGE = 3;
        /// <summary>
        /// Keeps, in input order, the objects whose runtime type implements I_1099_C, and drops the
        /// rest without error. A null element throws, because GetType is called on it.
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
            // Single form kind repeats each record three times on its own page. Any other kind
            // packs different records three to a page.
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
            // Path.GetTempFileName has already created a uniquely named zero-byte file at this
            // path.
            generate.Save(tempFile);
            // The whole PDF is read into memory so the temp file can be deleted before returning.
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
            // Each record becomes exactly one page holding numberOfFormsPerPage copies of its
            // fields. With 3, a field "Amount#" appears as "Amount#1", "Amount#2" and "Amount#3".
            // A '#' anywhere in the name triggers the suffix. Other fields are added once per copy
            // under the same name.
            if (sameRecipientPerPage)
            {
                foreach (var pageData in data)
                {
                    var newPageData = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in pageData)
                        {
                                // The rename is made on the clone, so the item from data keeps its
                                // '#' name for the next copy.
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
                // Slot numbers run from 1 to numberOfFormsPerPage. When the last slot is filled,
                // the page is closed and the counter goes to 0, then back to 1. With 3 per page, 7
                // records give pages of 3, 3 and 1 forms.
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
                // A trailing partial page is kept. If its records had no fields at all, its list
                // is empty and it is dropped.
                if (currentPageData.Count > 0)
                    retVal.Add(currentPageData);
            }
            return retVal;
        }
    }
}
