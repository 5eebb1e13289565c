/*
 * Fills a 1099-B Copy 2 backer PDF template with the given form data, then returns the result as a
 * stream or sends it to a printer. PrintToPDF and Print both keep only the 1099-B items and turn
 * each one into a list of field values. FillFormsData groups those lists into pages, and each page
 * is applied to a Generate built on the embedded template. The two paths differ only at the end:
 * one copies a temporary file into memory, the other hands saved file paths to Render. Each page
 * holds exactly one form.
 */
using System.Collections.Generic;
using System.IO;
using System;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// The attributes give the form type, the year and the template file name. The template bytes
    /// come from the manifest resource named below.
    /// </summary>
    [FormType("1099-B")]
    [FormYear(2020)]
    [Print("5155_LBC-1099B-Copy2-Backer-2020-FrVwng.pdf")]
    public class Print_5155_LBC_1099B_Copy2_Backer_2020_FrVwng : IPrint
    {
        public const string RESOURCE_NAME = "92d47633-9e7b-4c9f-a179-b4c8a203e8a5";
        /// <summary>
        /// With a single slot, every field name that contains "#" gets the suffix 1, and both
        /// collation branches give one page per form.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        /// <summary>
        /// Keeps, in input order, the objects whose runtime type implements I_1099_B and drops the
        /// rest. An input with none of them gives an empty list.
        /// </summary>
        public List<I_1099_B> ExtractOperableItems(List<object> objects)
        {
            Type Form1099BType = typeof(I_1099_B);
            return objects.Where(q => Form1099BType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_B)q).ToList();
        }
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_B> Form1099BForms = ExtractOperableItems(forms);
            if (Form1099BForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> allFieldData = new List<List<FieldData>>();
            foreach (I_1099_B form in Form1099BForms)
            {
                // ToFieldData is called through the concrete _1099_B type, so each item is cast to
                // it.
                _1099_B form1099B = form as _1099_B;
                allFieldData.Add(form1099B.ToFieldData());
            }


            // For the recipient kind, a form is repeated across every slot of its page. Any other
            // kind packs forms in sequence. With one slot, both kinds produce the same pages.
            List<List<FieldData>> collatedFirData = FillFormsData(allFieldData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);
            var asm = Assembly.GetExecutingAssembly();
            Stream mainPDF = asm.GetManifestResourceStream(RESOURCE_NAME);
            Generate gPDF = new Generate(mainPDF, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Flatten);
            foreach (List<FieldData> firData in collatedFirData)
            {
                gPDF.ApplyDataToPage(firData);
            }
            // Generate saves to a path, so the PDF goes through a temporary file and is copied
            // into memory. Resetting Position lets the caller read from the start, and the file is
            // deleted once its bytes are held.
            string pdfPath = Path.GetTempFileName();
            gPDF.Save(pdfPath);
            var outStream = new MemoryStream(File.ReadAllBytes(pdfPath));
            outStream.Position = 0;
            File.Delete(pdfPath);
            return outStream;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_B> Form1099BForms = ExtractOperableItems(forms);
            if (Form1099BForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            List<List<FieldData>> allFieldData = new List<List<FieldData>>();
            foreach (I_1099_B form in Form1099BForms)
            {
                _1099_B form1099B = form as _1099_B;
                allFieldData.Add(form1099B.ToFieldData());
            }
            List<List<FieldData>> collatedFirData = FillFormsData(allFieldData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient);
            var asm = Assembly.GetExecutingAssembly();
            Stream mainPDF = asm.GetManifestResourceStream(RESOURCE_NAME);
            Generate gPDF = new Generate(mainPDF, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Flatten);
            foreach (List<FieldData> firData in collatedFirData)
            {
                gPDF.ApplyDataToPage(firData);
            }
            // SaveToFiles returns the paths that Render prints from, applying the pre-printed
            // offsets.
            List<string> pdfPaths = gPDF.SaveToFiles();
            var renderer = new Render(pdfPaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            renderer.PrintPdf();
        }

        /// <summary>
        /// Turns one field list per form into one field list per page. Every field is cloned, so
        /// renaming never changes the input lists.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            List<List<FieldData>> outputData = new List<List<FieldData>>();
            // Each form is copied once per slot. With FORMS_PER_PAGE at 1, a field "A#" appears
            // once as "A#1".
            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> form in data)
                {
                    List<FieldData> pageData = new List<FieldData>();
                    for (var i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in form)
                        {
                            FieldData tmpData = field.Clone();
                            if (tmpData.Name.Contains("#"))
                            {
                                tmpData.Name = tmpData.Name + i;
                            }
                            pageData.Add(tmpData);
                        }
                    }
                    outputData.Add(pageData);
                }
            }
            else
            {
                // formCount runs from 1 to numberOfFormsPerPage. With one slot, each form reaches
                // the limit at once, so its page is closed, the counter drops to 0 and is
                // incremented back to 1 for the next form.
                int formCount = 1;
                List<FieldData> pageData = new List<FieldData>();
                foreach (List<FieldData> form in data)
                {
                    foreach (var field in form)
                    {
                        FieldData tmpData = field.Clone();
                        if (tmpData.Name.Contains("#"))
                        {
                            tmpData.Name = tmpData.Name + formCount;
                        }
                        pageData.Add(tmpData);
                    }

                    if (formCount >= numberOfFormsPerPage)
                    {
                        outputData.Add(pageData);
                        formCount = 0;
                        pageData = new List<FieldData>();
                    }
                    formCount++;
                }
                // A partly filled last page can only remain when there is more than one slot. With
                // one slot, pageData is always empty at this point.
                if (pageData.Count > 0)
                {
                    outputData.Add(pageData);
                }
            }
            return outputData;
        }
    }
}
