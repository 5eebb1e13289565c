using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormData.Forms2020;
using FireFormData;
using FireFormInterfaces.Forms2020;
using FireFormInterfaces;
using FireFormCode;

namespace LanviLor.Forms2020
{
	/// <summary>
	/// One 1099-C backer layout, filled from the template embedded under RESOURCE_NAME.
	/// </summary>
	[FormType("1099-C")]
	[FormYear(2020)]
	[Print("5139_LCC-1099C-2020-Backer.pdf")]
	public class Print_5139_LCC_1099C_2020_Backer : IPrint
	{
		/// <summary>
		/// Must match the embedded resource name exactly; GetManifestResourceStream returns null
		/// for a name it does not know.
		/// </summary>
		public const string RESOURCE_NAME = "1ffa3044-4868-4b54-91c4-bf76d5b4ba8b";
		public const int FORMS_PER_PAGE = 0;

		/// <summary>
		/// Keeps the input order and drops every object that does not implement I_1099_C.
		/// </summary>
		public List<I_1099_C> ExtractOperableItems(List<object> objects)
		{
			var type = typeof(I_1099_C);
			var rv = objects
				.Where(q => type.IsAssignableFrom(q.GetType()))
				.Select(q => (I_1099_C)q)
				.ToList();

			return rv;
		}
		public Stream PrintToPDF(
			List<object> forms,
			PrintParameters parameters)
		{
			// First need to extract the I_1099_C objects from forms...
			var typed = ExtractOperableItems(forms);

			// Validate some things...
			if (typed.Count == 0)
				throw new Exception("No printable forms found");

			var data = new List<List<FieldData>>();
			foreach (var entry in typed)
			{
				var instance = entry as _1099_C;
				data.Add(instance.ToFieldData());
			}

			// ForRecord repeats each record across the slots of its own page; other kinds pack
			// consecutive records onto shared pages.
			var filledData = FillFormsData(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.ForRecord);

			// Now we have the data, we need the pdf template from the resources...
			var assembly = Assembly.GetExecutingAssembly();
			System.IO.Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
			var document = new Generate(
				resource,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.USPS);
			foreach (var entry in filledData)
			{
				document.ApplyDataToPage(entry);
			}

			// Save the document to a temporary file and return its contents as a stream.
			var tempFile = System.IO.Path.GetTempFileName();
			document.Save(tempFile);
			// The bytes are fully in memory before the temp file is deleted, so the returned
			// stream stays readable afterwards.
			var rv = new System.IO.MemoryStream(System.IO.File.ReadAllBytes(tempFile));
			rv.Position = 0;
			System.IO.File.Delete(tempFile);
			return rv;
		}

		public void Print(List<object> forms, PrintParameters parameters)
		{
			// First need to extract the I-1099_C objects from forms...
			var typed = ExtractOperableItems(forms);

			// Validate some things...
			if (typed.Count == 0)
				throw new Exception("No printable forms found");

			var data = new List<List<FieldData>>();
			foreach (var entry in typed)
			{
				var instance = entry as _1099_C;
				data.Add(instance.ToFieldData());
			}

			var filledData = FillFormsData(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.ForRecord);

			// Now we have the data, we need the pdf template from the resources...
			var assembly = Assembly.GetExecutingAssembly();
			System.IO.Stream resource = assembly.GetManifestResourceStream(RESOURCE_NAME);
			var document = new Generate(
				resource,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.USPS);
			foreach (var entry in filledData)
			{
				document.ApplyDataToPage(entry);
			}

			// We save the pages to files, get the list of file names they make,
			// and then we can print from that list.
			var pdfs = document.SaveToFiles();

			var render = new Render(
				pdfs, 
				parameters.PrePrintedOffset,
				parameters.PrePrintedSizeOffset);
			render.PrintPdf();
		}

		/// <summary>
		/// Groups the per-form field lists into pages. Names containing "#" get the slot number
		/// appended, so "Amount#" in slot 2 becomes "Amount#2".
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			var rv = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				foreach (var d in data)
				{
					var onePage = new List<FieldData>();
					for (var i = 1; i <= numberOfFormsPerPage; i++)
					{
						foreach (var d1 in d)
						{
							// Copies are renamed, not the originals. In the ForRecord branch one
							// field is reused for every slot and would otherwise gather suffixes
							// like "#12".
							var df = d1.Clone();
							if (df.Name.Contains("#"))
								df.Name += i;
							onePage.Add(df);
						}
					}

					rv.Add(onePage);
				}
			}
			else
			{
				var i = 1;
				var onePage = new List<FieldData>();
				foreach (var d in data)
				{
					foreach (var d1 in d)
					{
						var df = d1.Clone();
						if (df.Name.Contains("#"))
							df.Name += i;
						onePage.Add(df);
					}

					if (i >= numberOfFormsPerPage)
					{
						rv.Add(onePage);
						// Set to 0 because the increment below brings it to 1 for the first slot
						// of the next page. With 2 per page and 3 forms the slots are 1, 2, then
						// 1.
						i = 0;
						onePage = new List<FieldData>();
					}
					i++;
				}

				// Whatever is left we add, but we need to make sure there is something left to add!
				if (onePage.Count > 0)
				{
					rv.Add(onePage);
				}
			}

			return rv;
		}

	}
}
