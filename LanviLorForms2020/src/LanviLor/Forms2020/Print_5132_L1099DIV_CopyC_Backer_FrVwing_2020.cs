/*
 * Produces the Copy C backer pages for 1099-DIV records taken from a mixed object list, as an
 * in-memory PDF from PrintToPDF or as printed output through Render from Print. Both paths filter
 * with ExtractOperableItems, build one field list per record with ToFieldData, arrange those lists
 * into pages with FillFormsData, and feed each page in order to one Generate built on the embedded
 * template. With a single form per page, every record gets exactly one page in either layout.
 */
using FireFormInterfaces;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Forms2020;
using FireFormData.Forms2020;
using FireFormInterfaces.Forms2020;
using System.Reflection;
using FireFormData;
using FireFormCode;

namespace LanviLor.Forms2020
{
	[PrintAttribute("5132_L1099DIV-CopyC-Backer-FrVwing-2020.pdf")]
	[FormTypeAttribute("1099-DIV")]
	[FormYearAttribute(2020)]
	public class Print_5132_L1099DIV_CopyC_Backer_FrVwing_2020 : IPrint
	{
		/// <summary>
		/// Embedded resource holding the template PDF; both entry points fetch it from the
		/// executing assembly.
		/// </summary>
		public const string RESOURCE_NAME = "b26163be-0c9c-4d92-b4c6-435d18fbd964";
		/// <summary>
		/// Number of forms one page holds; sets the '#' suffix range and when FillFormsData
		/// finishes a page.
		/// </summary>
		public const int FORMS_PER_PAGE = 1;

		/// <summary>
		/// Filters by runtime type against I_1099_DIV, preserving input order and dropping anything
		/// that does not match.
		/// </summary>
		public List<I_1099_DIV> ExtractOperableItems(List<object> objects)
		{
			var objectType = typeof(I_1099_DIV);
			var objectsToPrint = objects.Where(q => objectType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_DIV)q).ToList();
			return objectsToPrint;
		}

		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			var objects = ExtractOperableItems(forms);
			// Done before the template is touched, so an empty selection never reaches Generate.
			if (objects.Count == 0)
				throw new Exception("No printable forms found");

            var pagesData = new List<List<FieldData>>();
            foreach (var fd in objects)
            {
                var record = (fd as FireFormData.Forms2020._1099_DIV);    
                
                pagesData.Add(record.ToFieldData());
            }

            // The Original form kind selects the layout that fills all of a page's slots with one
            // record.
            var pagesFullData = FillFormsData(pagesData, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.Original);
           
            var assembly = Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrinterShop ? true : false);
            foreach(var pageData in pagesFullData)
            {
                generator.ApplyDataToPage(pageData);
            }

            // Because Generate saves to a path, a temporary file carries the PDF into a
            // MemoryStream and is deleted once read.
            var tmpfn = Path.GetTempFileName();
            generator.Save(tmpfn);
            MemoryStream output = new MemoryStream(File.ReadAllBytes(tmpfn));
            output.Position = 0;
            File.Delete(tmpfn);

            return output;
        }

		public void Print(List<object> forms, PrintParameters parameters)
		{
			var objects = ExtractOperableItems(forms);
			if (objects.Count == 0)
				throw new Exception("No printable forms found");

            var pagesData = new List<List<FieldData>>();
            foreach (var fd in objects)
            {
                var record = (fd as FireFormData.Forms2020._1099_DIV);    
                
                pagesData.Add(record.ToFieldData());
            }

            
            var pagesFullData = FillFormsData(pagesData, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.Original);

            var assembly = Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrinterShop ? true : false);
            foreach(var pageData in pagesFullData)
            {
                generator.ApplyDataToPage(pageData);
            }
			// Here Print stops mirroring PrintToPDF: the generator's files are handed to Render
			// with the offsets for pre-printed stock.
			var printablePdfs = generator.SaveToFiles();
			
			var printer = new Render(printablePdfs,parameters.PrePrintedOffset,parameters.PrePrintedSizeOffset);
            printer.PrintPdf();

        }

        /// <summary>
        /// Creates one list of cloned fields per page, appending the slot number to names
        /// containing '#'. With one slot per page, a field "Ord#" becomes "Ord#1".
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var pagesFullData = new List<List<FieldData>>();
            
            // One page per record, with the record's fields repeated for each slot numbered 1 to
            // numberOfFormsPerPage.
            if(sameRecipientPerPage)
            {
                foreach(var fd in data)
                {
                    var pageData = new List<FieldData>();
                    for(var i = 1;i <= numberOfFormsPerPage; ++i)
                    {
                        foreach(var fdd in fd)
                        {
                            var fddtmp = fdd.Clone();
                            if(fddtmp.Name.Contains('#'))
                            {
                                fddtmp.Name = $"{ fddtmp.Name}{i}";
                            }
                            pageData.Add(fddtmp);
                        }
                    }
                    pagesFullData.Add(pageData);
                }
            }
            else
            {
                // Tracks the slot for the next record; set to 0 when a page is full, then
                // incremented so the following page starts at slot 1.
                int currFormNo = 1;
                var pageData = new List<FieldData>();
                foreach(var fd in data)
                {
                    foreach(var fdd in fd)
                    {
                        var fddtmp = fdd.Clone();
                        if(fddtmp.Name.Contains('#'))
                        {
                            fddtmp.Name = $"{ fddtmp.Name}{currFormNo}";
                        }
                        pageData.Add(fddtmp);
                    }
                    if(currFormNo >= numberOfFormsPerPage)
                    {
                        pagesFullData.Add(pageData);
                        currFormNo = 0;
                        pageData =  new List<FieldData>();
                    }
                    
                    currFormNo++;
                }

                // Emits any unfinished last page; with one form per page each record already
                // closed its page, so this list is empty here.
                if(pageData.Count > 0)
                    pagesFullData.Add(pageData);
            }
            
            return pagesFullData;
        }
	}
}
