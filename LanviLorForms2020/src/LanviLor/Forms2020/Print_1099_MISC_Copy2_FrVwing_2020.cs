/*
 * Fills pages of an embedded 1099-MISC PDF template from a mixed list of objects, and either
 * returns the result as an in-memory PDF or prints it. Both public methods run the same steps in
 * the same order. They keep the 1099-MISC items, turn each into a field list, group the lists into
 * pages with FillFormsData, and apply each page to a Generate built from the template. With one
 * slot per page, every form becomes its own page in both layout modes.
 */
using System;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System.IO;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// The attributes carry a form type, year and PDF file name, but both public methods load the
    /// template named by RESOURCE_NAME and not by that file name.
    /// </summary>
    [FormType("1099-MISC"), FormYear(2020), Print("1099-MISC-Copy2-FrVwing_2020.pdf")]
    public class Print_1099_MISC_Copy2_FrVwing_2020 : IPrint
    {
        public const string RESOURCE_NAME = "4a7919ae-ef59-4399-8f71-775df143d959";
        /// <summary>
        /// Slots on one template page; FillFormsData uses it as the group size and as the highest
        /// number appended to field names.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;


        /// <summary>
        /// Keeps, in input order, each object whose runtime type implements I_1099_MISC. A null
        /// element throws at GetType.
        /// </summary>
        public List<I_1099_MISC> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1099_MISC);
            var rtnList = objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1099_MISC)q).ToList();
            return rtnList;
        }


        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var typedForms = ExtractOperableItems(forms);
            if (typedForms.Count == 0)
            {
                // Raised when no input item implements I_1099_MISC.
                throw new Exception("No printable forms found");
            }

            var data = new List<List<FieldData>>();
            foreach (var form in typedForms)
            {
                // Only the concrete FireFormData class works here: any other implementation of the
                // interface gives null from the as cast, and ToFieldData then throws.
                FireFormData.Forms2020._1099_MISC parsedForm = form as FireFormData.Forms2020._1099_MISC;
                data.Add(parsedForm.ToFieldData());
            }

            // Recipient output repeats one form in every slot of its page; any other kind packs
            // forms into slots one after another.
            var printPages = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);


            var resourceAssembly = Assembly.GetExecutingAssembly();
            Stream pdfPageTemplateStream = resourceAssembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate pdf = new Generate(pdfPageTemplateStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vertical);
            foreach (var page in printPages)
            {
                pdf.ApplyDataToPage(page);
            }

            //need to write to a temp file

            //have to jump through some hoops to get the right stream
            var tempFileName = Path.GetTempFileName();
            // The PDF is written to the temp file and its bytes are loaded into memory before the
            // file is deleted, so the returned stream does not depend on the file.
            pdf.Save(tempFileName);
            MemoryStream completeStream = new MemoryStream(File.ReadAllBytes(tempFileName));
            completeStream.Position = 0;
            File.Delete(tempFileName);

            return completeStream; //return the stream now that the data is in it
        }

        /// <summary>
        /// Does the same preparation as PrintToPDF, but sends the pages to the printer instead of
        /// returning them.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var typedForms = ExtractOperableItems(forms);
            if (typedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var data = new List<List<FieldData>>();
            foreach (var form in typedForms)
            {
                FireFormData.Forms2020._1099_MISC parsedForm = form as FireFormData.Forms2020._1099_MISC;
                data.Add(parsedForm.ToFieldData());
            }

            var printPages = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);


            var resourceAssembly = Assembly.GetExecutingAssembly();
            Stream pdfPageTemplateStream = resourceAssembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate pdf = new Generate(pdfPageTemplateStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Vertical);
            foreach (var page in printPages)
            {
                pdf.ApplyDataToPage(page);
            }

            var tempFiles = pdf.SaveToFiles();

            // Render receives the saved files together with the offset settings from the
            // parameters.
            Render renderer = new Render(tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            renderer.PrintPdf();
        }

        /// <summary>
        /// Groups per-form field lists into per-page lists and numbers each field whose name
        /// contains # by its slot. With one slot, three forms give three pages, and such a field
        /// gets 1 appended on every page.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var retVal = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var form in data)
                {
                    List<FieldData> formData = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in form)
                        {
                            // The rename is applied to the Clone result, not to item.
                            FieldData newitem = item.Clone();
                            if (newitem.Name.Contains("#"))
                                newitem.Name = newitem.Name + i;
                            formData.Add(newitem);
                        }
                    }
                    retVal.Add(formData);
                }
            }
            else
            {
                // Slot number within the page being filled, counted from 1.
                int CurrentPage = 1;
                List<FieldData> formData = new List<FieldData>();
                foreach (var form in data)
                {
                    foreach (var item in form)
                    {
                        var newitem = item.Clone();
                        if (newitem.Name.Contains("#"))
                            newitem.Name = newitem.Name + CurrentPage;
                        formData.Add(newitem);
                    }

                    // A full page is stored; setting the counter to 0 and then incrementing it
                    // puts the next form in slot 1.
                    if (CurrentPage >= numberOfFormsPerPage)
                    {
                        retVal.Add(formData);
                        CurrentPage = 0;
                        formData = new List<FieldData>();
                    }
                    CurrentPage++;
                }

                //add any unfinished pages
                if (formData.Count > 0)
                    retVal.Add(formData);
            }
            return retVal;
        }
    }
}
