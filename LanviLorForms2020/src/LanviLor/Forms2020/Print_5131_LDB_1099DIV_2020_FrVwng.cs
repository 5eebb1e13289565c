/*
 * Fills an embedded PDF template with 1099-DIV data, one record per page. Both public methods
 * filter the input to I_1099_DIV items, convert each to FieldData, group the lists into pages with
 * FillFormsData and apply them to a Generate over the template. PrintToPDF hands back the PDF in a
 * MemoryStream; Print saves page files and prints them through Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
    [FormType("1099-DIV")]
	[FormYear(2020)]
	[Print("5131_LDB-1099DIV-2020_FrVwng.pdf")]
	public class Print_5131_LDB_1099DIV_2020_FrVwng : IPrint
	{
		/// <summary>
		/// Name of the embedded template; an unknown name makes GetManifestResourceStream return
		/// null.
		/// </summary>
		public const string RESOURCE_NAME = "7baaf23d-dd7c-48f8-bc40-868b184ae7d0";
		/// <summary>
		/// One slot per page, so every "#" field on a page ends in "1".
		/// </summary>
		public const int FORMS_PER_PAGE = 1;

		/// <summary>
		/// Keeps matching objects in input order; a null element throws at GetType.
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

			// An input with no I_1099_DIV items stops here before any template is read.
			if(Forms.Count==0)
			{
				throw new Exception("No printable forms found");
			}

			List<List<FieldData>> data = new List<List<FieldData>>();

			foreach(I_1099_DIV form in Forms)
			{
				// Requires the concrete _1099_DIV class; the as cast yields null for other
				// implementations.
				_1099_DIV activeForm = form as _1099_DIV;
				data.Add(activeForm.ToFieldData());
			}
			// Copy A repeats each record to fill a page; other kinds place successive records in
			// the slots.
			List<List<FieldData>> calculatedData = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.CopyA);
			Assembly a = Assembly.GetExecutingAssembly();
			Stream templateData = a.GetManifestResourceStream(RESOURCE_NAME);

			Generate generate = new Generate(templateData, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.TwoPerPage);

			foreach(List<FieldData> fd in calculatedData)
			{
				generate.ApplyDataToPage(fd);
			}
			// Generate writes to a path, so the PDF round-trips through a temp file deleted after
			// its bytes are read.
			string tmpOutputFilePath = Path.GetTempFileName();
			
			generate.Save(tmpOutputFilePath);
			MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpOutputFilePath));
			// Rewound so the returned stream is read from the start.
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
			// Page files go to Render together with the pre-printed position and size offsets.
			List<string> fileNames = generate.SaveToFiles();
			Render render = new Render(fileNames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}

		/// <summary>
		/// Builds the page lists by cloning each field and appending the slot number to names that
		/// contain "#".
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> Result = new List<List<FieldData>>();

			if(sameRecipientPerPage)
			{
				foreach(List<FieldData> record in data)
				{
					List<FieldData> finalData = new List<FieldData>();

					// Each record is copied once per slot; here one copy, so "Box#" becomes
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
				// Slots are numbered from 1: at 3 per page, records r1 to r4 give [r1#1, r2#2,
				// r3#3] and [r4#1].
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
					
					// Once the page is full it is stored and a fresh list started; formCount drops
					// to 0 and the increment below makes it 1.
					if(formCount>=numberOfFormsPerPage)
					{
						Result.Add(finalData);
						formCount = 0;
						finalData = new List<FieldData>();
					}
					formCount++;
				}
				// Stores the last page if records remained after the final full page.
				if (finalData.Count > 0)
				{
					Result.Add(finalData);
				}
			}
			return Result;
		}
    }
}
