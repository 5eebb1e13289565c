/*
 * Fills a 1099-B PDF template with data from the given form objects, and either returns the result
 * as a stream or sends it to a printer. PrintToPDF and Print both keep only the 1099-B items and
 * turn each one into a list of field values. FillFormsData then groups those lists into pages, and
 * each page is applied to a Generate built on the embedded template. The two paths differ only at
 * the end: one copies a temporary file into memory, the other hands saved file paths to Render. Up
 * to two forms share a page here.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System.IO;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// The attributes give the form type, the year and the template file name. The template bytes
    /// come from the manifest resource named below.
    /// </summary>
    [FormType("1099-B")]
    [FormYear(2020)]
    [Print("5153_LBA-1099B-2020-OUTPUT.pdf")]
    public class Print_5153_LBA_1099B_2020_OUTPUT : IPrint
    {
        public const string RESOURCE_NAME = "83c29dae-5830-4ff1-995c-699addc2d983";
        /// <summary>
        /// Field names that contain "#" get a suffix from 1 up to this number, so each form fills
        /// its own slot on the page.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;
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


            // For the recipient kind, each form is repeated across every slot of its own page. Any
            // other kind packs different forms side by side.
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
            // With two slots, a form with field "A#" gives one page holding "A#1" and "A#2", both
            // with the same value.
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
                // formCount is the slot the current form takes. With three forms, forms one and
                // two get suffixes 1 and 2 and close the first page; the counter is then reset to
                // 0 and incremented back to 1.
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
                // The last page may be partly filled, such as form three alone with suffix 1. It
                // is still added if it holds at least one field.
                if (pageData.Count > 0)
                {
                    outputData.Add(pageData);
                }
            }
            return outputData;
        }
    }

}
