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
    /// Fills the backer template and either prints it or returns it as a PDF stream. FillFormsData
    /// is called here with zero forms per page.
    /// </summary>
    [FormType("1099-C")]
    [FormYear(2020)]
    [Print("5138_LCB-1099C-2020-Backer.pdf")]
    public class Print_5138_LCB_1099C_2020_Backer : IPrint
    {
        public const string RESOURCE_NAME = "be90b647-c22f-4437-97fc-57fa1023af6e";
        public const int FORMS_PER_PAGE = 0;
        /// <summary>
        /// Keeps, in input order, the objects whose runtime type implements I_1099_C. A null
        /// element throws on GetType.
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
            // With 0 per page, Single form kind gives one empty field list per record. Any other
            // kind puts each record alone on a page, with every '#' name suffixed 1.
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
                    // With numberOfFormsPerPage at 0 this loop never runs. newPageData stays empty
                    // but is still added, so the page count still equals the record count.
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in pageData)
                        {
                                // The rename is made on the clone, so the item from data keeps its
                                // '#' name.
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
                // Slot numbers restart at 1 after each page is closed. A '#' anywhere in a field
                // name gets the slot number appended.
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
                    // With 0 per page this test is always true. Every record closes its page at
                    // once, so 5 records give 5 pages, each using suffix 1.
                    if (currentNumberOfForms >= numberOfFormsPerPage)
                    {
                        retVal.Add(currentPageData);
                        currentNumberOfForms = 0;
                        currentPageData = new List<FieldData>();
                    }
                    currentNumberOfForms++;
                }
                // A page whose records had no fields stays empty and is dropped here.
                if (currentPageData.Count > 0)
                    retVal.Add(currentPageData);
            }
            return retVal;
        }
    }
}
