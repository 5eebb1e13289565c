/*
 * Extracts the 1099-DIV objects from a list of arbitrary objects, converts each to field data, and
 * writes the data onto pages of an embedded PDF template. PrintToPDF returns the result as a
 * stream, and Print passes the generated page files to Render. Both methods share the same
 * preparation: ExtractOperableItems filters, ToFieldData supplies each form's fields, and
 * FillFormsData arranges them into per-page lists whose "#" names carry a slot number. With
 * FORMS_PER_PAGE at 2, the Aggregate form kind prints each form twice on its own page, and other
 * kinds put two different forms on each page.
 */
using System.Collections.Generic;
using System.Reflection;
using System.IO;
using System.Linq;    // Add for IEnumerable.ToList

using FireFormData.Forms2020;
using FireFormFormPrinter;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
    /// <summary>
    /// This class is for the 2020 version of Form '1099-DIV' 
    /// Required Interface for all printable PDFs.
    /// </summary>
    [FireFormInterfaces.FormType("1099-DIV")]
    [FireFormInterfaces.FormYear(2020)]
    [FireFormInterfaces.Print ("5132_LDC-1099DIV-2020_Output.pdf")]
    public class Print_5132_LDC_1099DIV_2020_Output : IPrint
    {
        /// <summary>
        /// Manifest resource name of the PDF template loaded by both output methods; if no embedded
        /// resource matches, GetManifestResourceStream returns null.
        /// </summary>
        public const string RESOURCE_NAME = "4566b3a8-9f3f-4e95-87f0-660fd2ba5382";
        /// <summary>
        /// Slot count passed to FillFormsData: two forms per page when packing, or two copies of
        /// one form per page in Aggregate mode.
        /// </summary>
        public const int FORMS_PER_PAGE = 2; // Total number of forms to print per page...
        /// <summary>
        /// Takes the object list provided and extracts all forms that are assignable to I_1099_DIV
        /// </summary>
        /// <param name="objects"></param>
        /// <returns></returns>
        public List<I_1099_DIV> ExtractOperableItems(List<object> objects)
        {
            // Filters by runtime type, keeping each object assignable to I_1099_DIV in the order
            // given; entries must not be null, since GetType is called on each.
            System.Type toMatch = typeof(I_1099_DIV);

            List<I_1099_DIV> ret = objects
                .Where(q => toMatch.IsAssignableFrom(q.GetType()))
                .Select(q => (I_1099_DIV)q).ToList();

            return ret;
        }
        /// <summary>
        /// Does the actual printing operation for the 2020 version of the form.
        /// </summary>
        /// <param name="forms"></param>
        /// <param name="parameters"></param>
        /// <returns></returns>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_DIV> toPrint = ExtractOperableItems(forms);
            // Input without any 1099-DIV object ends here with an exception, before the template
            // is opened.
            if (toPrint.Count == 0) { throw new System.Exception("No printable forms found"); }

            List<List<FieldData>> fds = new List<List<FieldData>>();
            foreach (I_1099_DIV form in toPrint)
            {
                // `as` yields null unless the object is the concrete _1099_DIV that defines
                // ToFieldData, and in that case the next line throws.
                _1099_DIV toAdd = form as _1099_DIV;
                fds.Add(toAdd.ToFieldData());
            }

            // Aggregate selects the repeat layout and any other form kind the packing layout; each
            // inner list in the result is one page.
            List<List<FieldData>> prepedData = FillFormsData(fds, Print_5132_LDC_1099DIV_2020_Output.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Aggregate);
            System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(Print_5132_LDC_1099DIV_2020_Output.RESOURCE_NAME);
            Generate generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Update);
            foreach (List<FieldData> fd in prepedData)
            {
                // Each inner list is applied as one page, in the order FillFormsData returned
                // them.
                generator.ApplyDataToPage(fd);
            }
            // The generator can only save to a path, so the PDF is written to a temporary file,
            // read back into memory and deleted, leaving the returned MemoryStream as the only
            // copy.
            string fileName = System.IO.Path.GetTempFileName();
            generator.Save(fileName);
            MemoryStream ms = new MemoryStream(File.ReadAllBytes(fileName));
            ms.Position = 0;    // Rewind stream
            File.Delete(fileName);
            return ms;
        }
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1099_DIV> toPrint = ExtractOperableItems(forms);
            if (toPrint.Count == 0) { throw new System.Exception("No printable forms found"); }

            List<List<FieldData>> fds = new List<List<FieldData>>();
            foreach (I_1099_DIV form in toPrint)
            {
                _1099_DIV toAdd = form as _1099_DIV;
                fds.Add(toAdd.ToFieldData());
            }

            List<List<FieldData>> prepedData = FillFormsData(fds, Print_5132_LDC_1099DIV_2020_Output.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Aggregate);
            System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(Print_5132_LDC_1099DIV_2020_Output.RESOURCE_NAME);
            Generate generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Update);
            foreach (List<FieldData> fd in prepedData)
            {
                generator.ApplyDataToPage(fd);
            }
            // SaveToFiles returns the output paths, which go to Render with the pre-printed
            // position and size offsets before PrintPdf is called.
            List<string> Paths = generator.SaveToFiles();
            Render render = new Render(Paths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);                 // Last param is sizing offset for optional pre-printed tax forms

            render.PrintPdf();
        }
        /// <summary>
        /// Fills out the form data for calls that will print multiple forms to a page.
        /// </summary>
        /// <param name="data"></param>
        /// <param name="numberOfFormsPerPage"></param>
        /// <param name="sameRecipientPerPage"></param>
        /// <returns></returns>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            // Works on clones of each field, so suffixing names does not alter the input lists. A
            // name containing "#" gets the slot number appended, such as "A#" becoming "A#1" or
            // "A#2", and names without "#" repeat unchanged.
            List<List<FieldData>> ret = new List<List<FieldData>>();
            // Cloned data for a single output
            if (sameRecipientPerPage)
            {
                // Aggregate path: one page per form, filled with numberOfFormsPerPage copies of
                // its fields numbered 1 upward; with 2, a form fills both slots by itself.
                foreach (var formCollection in data)
                {
                    List<FieldData> toAdd = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in formCollection)
                        {
                            FieldData toAddData = item.Clone();
                            if (toAddData.Name.Contains("#"))
                            {
                                toAddData.Name = toAddData.Name + i.ToString();
                            }
                            toAdd.Add(toAddData);
                        }
                    }
                    ret.Add(toAdd);
                }
                return ret;
            }

            // One for each iteration of data
            int current = 1;
            // Packing path: current is the 1-based slot of the next form and cur gathers the
            // fields of the page in progress.
            List<FieldData> cur = new List<FieldData>();
            foreach (var formCollection in data)
            {
                foreach (var item in formCollection)
                {
                    FieldData toAddData = item.Clone();
                    if (toAddData.Name.Contains("#"))
                    {
                        toAddData.Name = toAddData.Name + current.ToString();
                    }
                    cur.Add(toAddData);
                }
                // A page is closed once its last slot is used, and current is reset to 0 so the
                // increment restarts at slot 1. With 2 and four forms, pages hold forms 1–2 and
                // 3–4, each numbered 1 and 2.
                if (current >= numberOfFormsPerPage)
                {
                    ret.Add(cur);
                    current = 0;
                    cur = new List<FieldData>();
                }
                current++;
            }
            // Adds a page left partly filled when the forms run out, as with an odd number of
            // forms; if cur is empty, nothing is added.
            if (cur.Count > 0)
            {
                ret.Add(cur);
            }

            return ret;
        }
    }
}
