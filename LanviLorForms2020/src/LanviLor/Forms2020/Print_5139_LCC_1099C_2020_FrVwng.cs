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
	/// One 1099-C layout, one form per page, filled from the template embedded under RESOURCE_NAME.
	/// </summary>
	[FormType("1099-C")]
	[FormYear(2020)]
	[Print("5139_LCC-1099C-2020-FrVwng.pdf")]
	public class Print_5139_LCC_1099C_2020_FrVwng : IPrint
	{
		/// <summary>
		/// Must match the embedded resource name exactly; GetManifestResourceStream returns null
		/// for a name it does not know.
		/// </summary>
		public const string RESOURCE_NAME = "8435753e-7d5a-47de-8fc3-572b644c8b08";
		public const int FORMS_PER_PAGE = 1;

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

			// ForRecord gives each record a page of its own copies; other kinds fill pages with
			// consecutive records.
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
			// The file is read completely before it is deleted, so the returned stream does not
			// depend on the temp file.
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
		/// Turns per-form field lists into pages. A name containing "#" has the slot number
		/// appended; with one form per page "Amount#" becomes "Amount#1".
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
							// Cloned so renaming leaves the source list unchanged. The ForRecord
							// branch renames the same field once per slot and would otherwise pile
							// up suffixes.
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
						// Back to 0 so the increment below restarts numbering at slot 1 on the new
						// page. With 2 per page and 3 forms the slots are 1, 2, then 1.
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
