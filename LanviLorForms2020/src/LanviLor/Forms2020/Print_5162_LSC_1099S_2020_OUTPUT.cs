/*
 * Fills an embedded 1099-S PDF template with form data and either returns the result as a stream
 * or sends it to printing. Both entry points run one pipeline: ExtractOperableItems picks the
 * forms, each form becomes a field list, FillFormsData groups the lists into pages of three slots,
 * and Generate applies each page in order. Only the end differs: PrintToPDF reads a saved temp
 * file back into memory, while Print passes the saved files and the pre-printed offsets to Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace LanviLor.Forms2020
{
	[FormType("1099-S")]
	[FormYear(2020)]
	[Print("5162_LSC-1099S-2020-OUTPUT.pdf")]
	public class Print_5162_LSC_1099S_2020_OUTPUT : IPrint
	{
		public const string RESOURCE_NAME = "d343e7d1-b319-407a-9f7e-39b16ae50a49";
		/// <summary>
		/// With 3 slots, Normal mode writes each recipient three times, with suffixes 1 to 3, on a
		/// page of its own. In the other mode, 5 recipients give one page with suffixes 1, 2, 3 and
		/// a last page with 1, 2.
		/// </summary>
		public const int FORMS_PER_PAGE = 3;
		
		public List<I_1099_S> ExtractOperableItems(List<object> objects)
		{
			var interfaceType = typeof(I_1099_S);
			// Keeps, in input order, the items whose runtime type implements I_1099_S; a null
			// element throws on GetType.
			var formsList = objects.Where(q => interfaceType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_S)q).ToList();
			
			return formsList;
		}

		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			List<I_1099_S> forms2020 = ExtractOperableItems(forms);
			
			if(forms2020.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			
			List<List<FieldData>> FormsData = new List<List<FieldData>>();
			
			foreach(var f in forms2020)
			{
				// The as cast gives null for an I_1099_S of any other class, and the ToFieldData
				// call then throws.
				var form = f as FireFormData.Forms2020._1099_S;
				FormsData.Add(form.ToFieldData());
			}

			var filled = FillFormsData(FormsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Normal);
			
			Assembly assembly = Assembly.GetExecutingAssembly();
			var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			
			Generate generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Copy);
			foreach(var data in filled)
			{
				generate.ApplyDataToPage(data);
			}
			
			string tmp = Path.GetTempFileName();
			generate.Save(tmp);
			
			// The file is read fully before it is deleted, so the returned stream does not depend
			// on it.
			MemoryStream res = new MemoryStream(File.ReadAllBytes(tmp));
			res.Position = 0;
			
			File.Delete(tmp);
			
			return res;
		}
		
		public void Print(List<object> forms, PrintParameters parameters)
		{
			List<I_1099_S> forms2020 = ExtractOperableItems(forms);
			
			if(forms2020.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			
			List<List<FieldData>> FormsData = new List<List<FieldData>>();
			
			foreach(var f in forms2020)
			{
				var form = f as FireFormData.Forms2020._1099_S;
				FormsData.Add(form.ToFieldData());
			}

			var filled = FillFormsData(FormsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Normal);
			
			Assembly assembly = Assembly.GetExecutingAssembly();
			var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			
			Generate generate = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Copy);
			foreach(var data in filled)
			{
				generate.ApplyDataToPage(data);
			}
			
			var temppath = generate.SaveToFiles();
			
			Render render = new Render(temppath, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}
		
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> result = new List<List<FieldData>>();
			
			if(sameRecipientPerPage)
			{
				foreach(List<FieldData> recipient in data)
				{
					List<FieldData> recipientData = new List<FieldData>();
					for(int i=1; i<=numberOfFormsPerPage; i++)
					{
						foreach(var singleData in recipient)
						{
							var newData = singleData.Clone();
							// Only names containing # get the slot number appended, e.g. a field
							// named Amount# in slot 2 becomes Amount#2.
							if(newData.Name.Contains("#"))
							{
								newData.Name = newData.Name + i;
							}
							recipientData.Add(newData);
						}
					}
					result.Add(recipientData);
				}
			}
			else
			{
				int recipientCount = 1;
				List<FieldData> pageData = new List<FieldData>();
				foreach(List<FieldData> recipient in data)
				{
					foreach(var singleData in recipient)
					{
						var newData = singleData.Clone();
						if(newData.Name.Contains("#"))
						{
							newData.Name = newData.Name + recipientCount;
						}
						pageData.Add(newData);
					}
					
					if(recipientCount >= numberOfFormsPerPage)
					{
						result.Add(pageData);
						// Set to 0 because the increment below runs next, which restarts slot
						// numbering at 1 on the new page.
						recipientCount = 0;
						pageData = new List<FieldData>();
					}
					
					recipientCount = recipientCount + 1;
				}
				
				// Emits a partly filled last page; for example, 4 recipients leave one recipient
				// here after the first full page.
				if(pageData.Count > 0)
				{
					result.Add(pageData);
				}
			}
			
			return result;
		}
	}
}
