/*
 * Places 1099-DIV records from a mixed object list onto a two-form PDF template, returning the PDF
 * as a stream or sending generated files to Render. PrintToPDF and Print run the same pipeline:
 * ExtractOperableItems filters the input, ToFieldData flattens each record into fields,
 * FillFormsData assigns records to the two slots of each page, and a single Generate receives
 * every page. The form kind decides the layout: Original repeats one record in both slots, other
 * kinds pair consecutive records.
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
	[PrintAttribute("5131_LDB-1099DIV-2020_OUTPUT.pdf")]
	[FormTypeAttribute("1099-DIV")]
	[FormYearAttribute(2020)]
	public class Print_5131_LDB_1099DIV_2020_OUTPUT : IPrint
	{
		/// <summary>
		/// Manifest resource name of the template, read from the executing assembly by both entry
		/// points.
		/// </summary>
		public const string RESOURCE_NAME = "a2e0fd61-d62f-43c3-b1fa-1d1993b1a187";
		/// <summary>
		/// Two slots per page: FillFormsData suffixes '#' fields with 1 or 2 and closes a page
		/// after the second slot.
		/// </summary>
		public const int FORMS_PER_PAGE = 2;

		/// <summary>
		/// Returns, in order, only the entries whose runtime type implements I_1099_DIV; everything
		/// else is ignored.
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
			// Checked before loading the template, so nothing is generated for a batch without
			// matching records.
			if (objects.Count == 0)
				throw new Exception("No printable forms found");

            var pagesData = new List<List<FieldData>>();
            foreach (var fd in objects)
            {
                var record = (fd as FireFormData.Forms2020._1099_DIV);    
                
                pagesData.Add(record.ToFieldData());
            }

            // Original form kind means each record fills both slots of its own page.
            var pagesFullData = FillFormsData(pagesData, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.Original);
           
            var assembly = Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrinterShop ? true : false);
            foreach(var pageData in pagesFullData)
            {
                generator.ApplyDataToPage(pageData);
            }

            // The generator only saves to a path, so its output goes through a temporary file that
            // is read into memory and then deleted.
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
			// Print diverges here: the generator writes files and Render prints them with the
			// pre-printed offsets, nothing is returned.
			var printablePdfs = generator.SaveToFiles();
			
			var printer = new Render(printablePdfs,parameters.PrePrintedOffset,parameters.PrePrintedSizeOffset);
            printer.PrintPdf();

        }

        /// <summary>
        /// Builds page field lists; names containing '#' get the slot number appended so each copy
        /// fills a different slot of the template.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
        {
            var pagesFullData = new List<List<FieldData>>();
            
            // Example for Original: a record with field "Tot#" yields one page holding "Tot#1" and
            // "Tot#2", both from that record.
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
                // Packing layout: with three records, page one gets the first in slot 1 and the
                // second in slot 2; page two gets the third in slot 1.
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
                    // After slot 2 the page is closed; currFormNo goes to 0 and the increment
                    // below restarts it at 1.
                    if(currFormNo >= numberOfFormsPerPage)
                    {
                        pagesFullData.Add(pageData);
                        currFormNo = 0;
                        pageData =  new List<FieldData>();
                    }
                    
                    currFormNo++;
                }

                // With an odd record count the last page holds a single form in slot 1 and is kept
                // here.
                if(pageData.Count > 0)
                    pagesFullData.Add(pageData);
            }
            
            return pagesFullData;
        }
	}
}
