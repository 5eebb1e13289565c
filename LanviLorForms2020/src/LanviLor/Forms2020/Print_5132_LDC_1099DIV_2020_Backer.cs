/*
 * Fills an embedded PDF template with 1099-DIV data using a forms-per-page count of 0. Matching
 * input items become FieldData lists, FillFormsData groups them into pages, and a Generate built
 * on the template receives each page in turn. PrintToPDF returns the result as a stream; Print
 * writes page files and passes them to Render.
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
	[Print("5132_LDC-1099DIV-2020-Backer.pdf")]
	public class Print_5132_LDC_1099DIV_2020_Backer : IPrint
	{
		/// <summary>
		/// Passed to GetManifestResourceStream, which gives null if no embedded resource has this
		/// name.
		/// </summary>
		public const string RESOURCE_NAME = "0ea47743-6cb8-4ecd-9f6e-d29865de3036";
		/// <summary>
		/// A count of 0 gives empty page lists under Copy A and one record per page, suffixed "1",
		/// otherwise.
		/// </summary>
		public const int FORMS_PER_PAGE = 0;
		/// <summary>
		/// Filters by I_1099_DIV, keeping input order; null elements throw when GetType is called.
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

			// No printable items means no template is opened and no output is made.
			if(Forms.Count==0)
			{
				throw new Exception("No printable forms found");
			}

			List<List<FieldData>> data = new List<List<FieldData>>();

			foreach(I_1099_DIV form in Forms)
			{
				// Other I_1099_DIV implementations give null here, so each item must be a
				// _1099_DIV.
				_1099_DIV activeForm = form as _1099_DIV;
				data.Add(activeForm.ToFieldData());
			}
			// Copy A selects the branch that repeats one record per page.
			List<List<FieldData>> calculatedData = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.CopyA);
			Assembly a = Assembly.GetExecutingAssembly();
			Stream templateData = a.GetManifestResourceStream(RESOURCE_NAME);

			Generate generate = new Generate(templateData, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.TwoPerPage);

			foreach(List<FieldData> fd in calculatedData)
			{
				generate.ApplyDataToPage(fd);
			}
			// The temp file holds the saved PDF only until its bytes are copied into memory.
			string tmpOutputFilePath = Path.GetTempFileName();
			
			generate.Save(tmpOutputFilePath);
			MemoryStream ms = new MemoryStream(File.ReadAllBytes(tmpOutputFilePath));
			// Starts the returned stream at its first byte for the caller.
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
			// Printing goes through separate page files and the pre-printed offsets in the
			// parameters.
			List<string> fileNames = generate.SaveToFiles();
			Render render = new Render(fileNames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}

		/// <summary>
		/// Returns one FieldData list per page; cloned fields with "#" in the name get their slot
		/// number appended.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> Result = new List<List<FieldData>>();

			if(sameRecipientPerPage)
			{
				foreach(List<FieldData> record in data)
				{
					List<FieldData> finalData = new List<FieldData>();

					// Runs numberOfFormsPerPage times per record, so with 0 the page list stays
					// empty.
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
				// Numbering starts at 1; with 0 per page the check below is true after every
				// record.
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
					
					// Flushes the page once formCount reaches the limit, then resets so the next
					// page starts at slot 1.
					if(formCount>=numberOfFormsPerPage)
					{
						Result.Add(finalData);
						formCount = 0;
						finalData = new List<FieldData>();
					}
					formCount++;
				}
				// A final page that was not flushed is added only when it has fields.
				if (finalData.Count > 0)
				{
					Result.Add(finalData);
				}
			}
			return Result;
		}
	}
}
