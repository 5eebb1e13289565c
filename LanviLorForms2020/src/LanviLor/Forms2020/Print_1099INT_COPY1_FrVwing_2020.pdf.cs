/*
 * Fills an embedded 1099-INT PDF template with data from I_1099_INT forms, then either returns the
 * filled PDF as a stream or sends it to a printer. PrintToPDF and Print start the same way: they
 * filter the input, turn each form into field data, group the fields into pages with
 * FillFormsData, and apply each page to a Generate built over the template stream. At the end,
 * PrintToPDF saves to a temporary file and reads it back into memory, while Print saves to files
 * and passes them to Render.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using AcroPDFLib4.Classes;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using PrintServices;

namespace LanviLor.Forms2020
{
    [FormType("1099-INT")]
    [FormYear(2020)]
    [Print("1099INT-COPY1-FrVwing-2020.pdf")]
	public class Print_1099INT_COPY1_FrVwing_2020: IPrint
	{

		
		/// <summary>
		/// Name of the embedded template resource. GetManifestResourceStream looks it up by this
		/// exact string.
		/// </summary>
		public const string RESOURCE_NAME = "0a7f4897-2ffb-4557-9e57-21eda5c3c209";
		public const int FORMS_PER_PAGE = 1;

		/// <summary>
		/// Keeps only the objects whose runtime type can be assigned to I_1099_INT, in their
		/// original order. Other objects are dropped without error; an empty result is what makes
		/// both callers throw.
		/// </summary>
		public List<I_1099_INT> ExtractOperableItems(List<object> objects)
		{
			var type = typeof(I_1099_INT);
			var forms = objects.Where(q => type.IsAssignableFrom(q.GetType()))
					.Select(q => (I_1099_INT)q)
					.ToList();
			return forms;
		}

		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			var operableForms = this.ExtractOperableItems(forms);

			if(operableForms.Count == 0)
			{
				throw new Exception("No printable forms found");
			}

			List<List<FieldData>> dataList = new List<List<FieldData>>();

			foreach (var form in operableForms)
			{
				var frm = form as FireFormData.Forms2020._1099_INT;
				dataList.Add(frm.ToFieldData());
			}
			// The Instructions kind makes FillFormsData give each recipient its own page. Other
			// kinds fill each page with successive recipients.
			var filledData = FillFormsData(dataList, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Instructions);
			// read the forms template from the embedded resources as stream
			var assembly = Assembly.GetExecutingAssembly();
			var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			var generator = new Generate(stream, parameters.IsDraft, (parameters.PrintType == PrintParameters.PrintTypeEnum.Stapled));
			foreach (var dataSet in filledData)
			{
				generator.ApplyDataToPage(dataSet);
			}

			// create an iternal temporary file path, and save the data to it
			string tempFile = Path.GetTempFileName();
			generator.Save(tempFile);

			// put the file data into memory, then destroy the file

			var workingStream = new MemoryStream(File.ReadAllBytes(tempFile));
			// Makes the caller read the returned stream from its first byte. The temporary file
			// can be deleted right after, because all its bytes are already in memory.
			workingStream.Position = 0;
			File.Delete(tempFile);

			return workingStream;
		}

		public void Print(List<object> forms, PrintParameters parameters)
		{
			var operableForms = this.ExtractOperableItems(forms);


			if (operableForms.Count == 0)
			{
				throw new Exception("No printable forms found");
			}

			List<List<FieldData>> dataList = new List<List<FieldData>>();

			foreach (var form in operableForms)
			{
				var frm = form as FireFormData.Forms2020._1099_INT;
				dataList.Add(frm.ToFieldData());
			}
			var filledData = FillFormsData(dataList, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Instructions);

			// read the forms template from the embedded resources as stream
			var assembly = Assembly.GetExecutingAssembly();
			var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
			var generator = new Generate(stream, parameters.IsDraft, (parameters.PrintType == PrintParameters.PrintTypeEnum.Stapled));
			foreach (var dataSet in filledData)
			{
				generator.ApplyDataToPage(dataSet);
			}

			List<string> files = generator.SaveToFiles();

			var renderer = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);

			renderer.PrintPdf();
		}

		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			var pages = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				foreach (var recipientData in data)
				{
					var dataSet = new List<FieldData>();
					for (int i = 1; i <= numberOfFormsPerPage; i++)
					{
						foreach (var field in recipientData)
						{
							var copy = field.Clone();
							if (copy.Name.Contains(@"#"))
							{
								copy.Name = copy.Name + @i;
							}
							dataSet.Add(copy);
						}
					}
					pages.Add(dataSet);
				}
			}
			else
			{
				var pageNumber = 1;
				var dataSet = new List<FieldData>();
				foreach (var recipientData in data)
				{
					foreach (var field in recipientData)
					{
						var copy = field.Clone();
						if (copy.Name.Contains(@"#"))
						{
							copy.Name = copy.Name + @pageNumber;
						}
						dataSet.Add(copy);
					}
					// With FORMS_PER_PAGE of 1, the first recipient's '#' fields get suffix 1 and
					// pageNumber 1 meets the limit, so the page is closed. pageNumber is then
					// reset to 0 and incremented back to 1, so every recipient lands on its own
					// page and no partial page is left.
					if (pageNumber >= numberOfFormsPerPage)
					{
						pages.Add(dataSet);
						pageNumber = 0;
						dataSet = new List<FieldData>();
					}

					pageNumber++;
				}
				if (dataSet.Count > 0)
				{
					pages.Add(dataSet);
				}

			}
			return pages;
		}
	}
}
