/*
 * Prints 1098 form data onto a single-form-per-page PDF template embedded in the assembly, either
 * returning the PDF as a stream or sending it to a printer. PrintToPDF and Print follow the same
 * path: keep only IForm1098 items, turn each into a list of FieldData, group those lists into
 * pages with FillFormsData, then apply each page to a Generate instance built from the embedded
 * template. They differ only at the end. PrintToPDF saves one PDF and reads it back into memory,
 * while Print saves page files and passes them to Render with the pre-printed offsets.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using XFAWriter;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using FireFormData.Forms2020;
namespace LanviLor.Forms2020
{
    [FormType("1098")]
    [FormYear((short)2020)]
    [FireFormInterfaces.Print("5150_L18A-1098-2020_IN.pdf")]
    public class Print_5150_L18A_1098_2020_IN : IPrint
    {
        /// <summary>
        /// Manifest resource name under which the PDF template is embedded; both print paths load
        /// the template with it.
        /// </summary>
        public const string RESOURCE_NAME = "8acf0b5c-4019-4303-adb4-046ca8275c0b";
        /// <summary>
        /// Number of form slots on one template page; FillFormsData uses it to suffix field names
        /// and to size each page.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Keeps only objects whose runtime type implements IForm1098, in input order; any other
        /// objects are dropped without error.
        /// </summary>
        public List<IForm1098> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IForm1098);
            var list = objects
                .Where(q => type.IsAssignableFrom(q.GetType()))
                .Select(q => (IForm1098)q).ToList();
            return list;
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var list = ExtractOperableItems(forms);
            // An input with no 1098 items is rejected here, so FillFormsData always receives at
            // least one form.
            if (list.Count == 0) throw new Exception("No printable forms found");

            var fieldDataContainer = new List<List<FieldData>>();

            foreach (var i1098 in list)
            {
                // Each item is converted through the Form1098Data implementation's ToFieldData to
                // get its field values.
                var form1098 = i1098 as Form1098Data;
                fieldDataContainer.Add(form1098.ToFieldData());
            }

            // Copy form kind selects the mode that repeats each form in every slot of its own
            // page.
            var fieldDataForFormsPerPages =
                FillFormsData(fieldDataContainer, FORMS_PER_PAGE, PrintParameters.FormKindEnum.Copy == parameters.FormKind);

            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Passes the draft flag and whether the print type is Direct to the generator.
            var generator = new Generate(resourceStream, parameters.IsDraft, PrintParameters.PrintTypeEnum.Direct == parameters.PrintType);

            foreach (var fieldData in fieldDataForFormsPerPages)
                generator.ApplyDataToPage(fieldData);

            // The generator writes to a file, so the PDF goes through a temp file that is read
            // fully into memory and deleted before the stream is returned at position 0.
            var path = Path.GetTempFileName();
            generator.Save(path);
            var result = new MemoryStream(File.ReadAllBytes(path));
            result.Position = 0;
            File.Delete(path);

            return result;
        }


        /// <summary>
        /// Runs the same data preparation as PrintToPDF but prints instead of returning a stream.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var list = ExtractOperableItems(forms);
            if (list.Count == 0) throw new Exception("No printable forms found");

            var fieldDataContainer = new List<List<FieldData>>();

            foreach (var i1098 in list)
            {
                var form1098 = i1098 as Form1098Data;
                fieldDataContainer.Add(form1098.ToFieldData());
            }

            var fieldDataForFormsPerPages =
                FillFormsData(fieldDataContainer, FORMS_PER_PAGE, PrintParameters.FormKindEnum.Copy == parameters.FormKind);

            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            var generator = new Generate(resourceStream, parameters.IsDraft, PrintParameters.PrintTypeEnum.Direct == parameters.PrintType);

            foreach (var fieldData in fieldDataForFormsPerPages)
                generator.ApplyDataToPage(fieldData);

            // Page files from the generator go to Render along with the pre-printed position and
            // size offsets.
            var paths = generator.SaveToFiles();
            var render = new Render(paths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Builds one FieldData list per page, cloning every field so the suffixes below never
        /// change the caller's data.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var listForFilling = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (var list in data)
                {
                    var newList = new List<FieldData>();
                    // With one form per page, this loop runs once, so a field named "Amt#" becomes
                    // "Amt#1".
                    for (var i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var data1 in list)
                        {
                            var tempFieldData = data1.Clone();
                            // Only names containing "#" get the slot index appended; the other
                            // fields are copied unchanged, once per slot.
                            if (tempFieldData.Name.Contains("#"))
                            {
                                tempFieldData.Name = tempFieldData.Name + i;
                            }
                            newList.Add(tempFieldData);
                        }
                    }

                    listForFilling.Add(newList);
                }
            }
            else
            {
                // i is the slot of the current form on the page being filled and starts at 1.
                var i = 1;
                var newList = new List<FieldData>();
                foreach (var list in data)
                {
                    foreach (var data1 in list)
                    {
                        var tempFieldData = data1.Clone();
                        if (tempFieldData.Name.Contains("#"))
                        {
                            tempFieldData.Name = tempFieldData.Name + i;
                        }
                        newList.Add(tempFieldData);
                    }

                    // When the page is full it is stored, and i is reset to 0 so the increment
                    // below makes the next form slot 1; with one slot per page every form gets its
                    // own page.
                    if (i >= numberOfFormsPerPage)
                    {
                        listForFilling.Add(newList);
                        i = 0;
                        newList = new List<FieldData>();
                    }

                    i = i + 1;
                }

                // Stores a partly filled last page; with one slot per page this list is always
                // empty here.
                if (newList.Count > 0)
                {
                    listForFilling.Add(newList);
                }
            }

            return listForFilling;
        }

    }
}
