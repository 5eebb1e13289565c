/*
 * Fills an embedded PDF template with 1099-DIV data, one record per page. PrintToPDF and Print
 * share one path: keep the I_1099_DIV items, turn each into a FieldData list, group the lists into
 * pages with FillFormsData, and apply each page to a Generate built on the template. PrintToPDF
 * then returns the PDF as a stream, while Print saves page files and passes them to Render.
 */
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2020
{
	[FormType("1099-DIV")]
	[FormYear(2020)]
	[Print("L1099DIV-Copy2-FrVwing-2020.pdf")]
	public class PrintL1099DIV_Copy2_FrVwing_2020 : IPrint
	{
		/// <summary>
		/// Manifest resource name of the template; GetManifestResourceStream returns null when no
		/// resource has this name.
		/// </summary>
		public const string RESOURCE_NAME = "3d712c9c-1c74-49c4-99cf-eddccfbbbce0";
		/// <summary>
		/// Each page list holds one record, with its "#" field names suffixed "1".
		/// </summary>
		public const int FORMS_PER_PAGE = 1;

		/// <summary>
		/// Keeps the input order and drops objects that do not implement I_1099_DIV; a null entry
		/// throws at GetType.
		/// </summary>
		public List<I_1099_DIV> ExtractOperableItems(List<object> objects)
		{
			Type interfaceType = typeof(I_1099_DIV);
			List<I_1099_DIV> result = objects
						.Where(q => interfaceType.IsAssignableFrom(q.GetType()))
						.Select(q => (I_1099_DIV)q)
						.ToList();
			return result;

		}

		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			List<I_1099_DIV> Forms = ExtractOperableItems(forms);

			if(Forms.Count==0)
			{
				throw new Exception("No printable forms found");
			}

			List<List<FieldData>> data = new List<List<FieldData>>();

			foreach(I_1099_DIV form in Forms)
			{
				// Each item must be a _1099_DIV, because the as cast gives null for any other
				// implementation of the interface.
				_1099_DIV activeForm = form as _1099_DIV;
				data.Add(activeForm.ToFieldData());
			}
			// Copy A repeats one record across each page; other kinds pack records onto pages in
			// sequence.
			List<List<FieldData>> calculatedData = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.CopyA);
			Assembly a = Assembly.GetExecutingAssembly();
			Stream templateData = a.GetManifestResourceStream(RESOURCE_NAME);

			Generate generate = new Generate(templateData, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.TwoPerPage);

			foreach(List<FieldData> fd in calculatedData)
			{
				generate.ApplyDataToPage(fd);
			}
			// Generate saves to a file path, so the PDF passes through a temp file that is deleted
			// once its bytes are in memory.
			string tmpOutputFilePath = Path.GetTempFileName();
			
			generate.Save(tmpOutputFilePath);
			MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpOutputFilePath));
			ms.Position = 0;
			File.Delete(tmpOutputFilePath);
			return ms;
		}
		public void Print(List<object> forms, PrintParameters parameters)
		{
			List<I_1099_DIV> Forms = ExtractOperableItems(forms);

			if (Forms.Count == 0)
			{
				throw new Exception("No printable forms found");
			}

			List<List<FieldData>> data = new List<List<FieldData>>();

			foreach (I_1099_DIV form in Forms)
			{
				_1099_DIV activeForm = form as _1099_DIV;
				data.Add(activeForm.ToFieldData());
			}
			List<List<FieldData>> calculatedData = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.CopyA);
			Assembly a = Assembly.GetExecutingAssembly();
			Stream templateData = a.GetManifestResourceStream(RESOURCE_NAME);

			Generate generate = new Generate(templateData, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.TwoPerPage);

			foreach (List<FieldData> fd in calculatedData)
			{
				generate.ApplyDataToPage(fd);
			}
			// Unlike PrintToPDF, pages are saved to separate files, and the pre-printed offsets
			// from the parameters go to Render.
			List<string> fileNames = generate.SaveToFiles();
			Render render = new Render(fileNames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}

		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> Result = new List<List<FieldData>>();

			if(sameRecipientPerPage)
			{
				foreach(List<FieldData> record in data)
				{
					List<FieldData> finalData = new List<FieldData>();

					// With FORMS_PER_PAGE 1 one copy is made, so a field named "Box#" becomes
					// "Box#1".
					for(int i=1;i<=numberOfFormsPerPage;i++)
					{
						foreach(FieldData fd in record)
						{
							FieldData newFieldData = fd.Clone();
							if(newFieldData.Name.Contains("#"))
							{
								newFieldData.Name = newFieldData.Name + i;
							}
							finalData.Add(newFieldData);
						}
					}

					Result.Add(finalData);
				}
			}
			else
			{
				// Pages fill in record order: with 2 per page and records r1, r2, r3, the pages
				// are [r1 as #1, r2 as #2] and [r3 as #1].
				int formCount = 1;
				List<FieldData> finalData = new List<FieldData>();
				foreach(List<FieldData> record in data)
				{
					
					foreach(FieldData fd in record)
					{
						FieldData newFieldData = fd.Clone();
						if (newFieldData.Name.Contains("#"))
						{
							newFieldData.Name = newFieldData.Name + formCount;
						}
						finalData.Add(newFieldData);
					}
					
					if(formCount>=numberOfFormsPerPage)
					{
						Result.Add(finalData);
						// Set to 0 so the increment below restarts numbering at 1 for the next
						// page.
						formCount = 0;
						finalData = new List<FieldData>();
					}
					formCount++;
				}
				// Keeps a last, partly filled page; after an exact fill the list is empty and is
				// not added.
				if (finalData.Count > 0)
				{
					Result.Add(finalData);
				}
			}
			return Result;
		}
	}
}
