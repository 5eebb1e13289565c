/*
 * Fills 1099-R PDF pages and either prints them through a renderer or returns them as an in-memory
 * PDF stream. It does this with four printer classes that differ only in their attributes, the
 * embedded template resource they load and FORMS_PER_PAGE. Each entry point filters the incoming
 * objects down to I_1099_R items and turns each into a FieldData list with ToFieldData.
 * FillFormsData then groups those lists into page lists and adds the slot number to field names
 * containing "#". The page lists are applied in order to a Generate built over the template stream
 * before Save or SaveToFiles runs, and no state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.IO;
using FireFormInterfaces.Forms2020;
using FireFormData.Forms2020;
using FireFormData;
using FireFormCode;
using FireFormInterfaces;

namespace LanviLor.Forms2020
{
	/// <summary>
	/// makes call to the form's print functions
	/// </summary>

	[FormType("1099-R")]
	[FormYear(2020)]
	[Print("5141_LRB-1099R-2020-Backer-FrVwng.pdf")]
	public class Print_5141_LRB_1099R_2020_Backer_FrVwng : IPrint
	{
		/// <summary>
		/// Name of the embedded manifest resource holding this printer's PDF template;
		/// GetManifestResourceStream looks it up by this exact string and returns null when the
		/// assembly has no resource of that name.
		/// </summary>
		public const string RESOURCE_NAME = "2af75e18-0cc7-4434-b6fc-2a5cf37e1bbd";
		/// <summary>
		/// Slots per page used by FillFormsData; with 1, every record fills its own page and each
		/// "#" field name gains the suffix 1.
		/// </summary>
		public const int FORMS_PER_PAGE = 1;

		/// <summary>
		/// Keeps only entries whose runtime type implements I_1099_R, in input order; other objects
		/// are dropped without error, and a null entry makes q.GetType() throw. An empty result is
		/// what the two print methods turn into their "No printable forms found" exception.
		/// </summary>
		public List<I_1099_R> ExtractOperableItems(List<object> objects)
		{
			Type isType = typeof(I_1099_R);
			List<I_1099_R> operableRecords = objects.Where(q => isType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();
			return operableRecords;
		}
		/// <summary>
		/// Builds the whole PDF and returns it to the caller instead of printing; every step up to
		/// ApplyDataToPage matches Print, and only the output path differs.
		/// </summary>
		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			// Checked before the template is opened, so input with no 1099-R items fails before
			// any PDF work starts.
			if (operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach (var form in operableRecords)
			{
				// ToFieldData is reached through the concrete _1099_R type, so each filtered item
				// is cast to it first.
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			// The template is read from the assembly itself, so no PDF file has to exist next to
			// the program.
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			// The draft flag and the PrintType test go to Generate, while the page grouping above
			// tested FormKind; the two StandAlone checks read different parameters and can
			// disagree.
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				// Pages are applied in list order, so the output's page order follows the record
				// order kept by ExtractOperableItems.
				generate.ApplyDataToPage(_data);
			}

			// GetTempFileName creates a unique empty file and returns its path; Save then writes
			// the finished PDF to that path.
			var tempName = System.IO.Path.GetTempFileName();
			generate.Save(tempName);

			// Copying the bytes into a MemoryStream lets the temporary file be deleted before
			// returning, so the returned stream does not depend on any file on disk.
			var outputMemoryStream = new MemoryStream(File.ReadAllBytes(tempName));
			// Position is set to the start so the caller can read from the first byte without
			// seeking.
			outputMemoryStream.Position = 0;
			File.Delete(tempName);
			return outputMemoryStream;
		}
		/// <summary>
		/// Prints instead of returning a stream; after the same grouping and page filling as
		/// PrintToPDF, Render is built from the list that SaveToFiles returns plus the pre-printed
		/// position and size offsets, and nothing is returned.
		/// </summary>
		public void Print(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			if(operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach(var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}
			List<string> generationResult = generate.SaveToFiles();
			Render r = new Render(generationResult, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			r.PrintPdf();
		}
		/// <summary>
		/// Groups per-record field lists into per-page field lists. When sameRecipientPerPage is
		/// true, each record gets its own page holding numberOfFormsPerPage copies of its fields.
		/// Otherwise, records fill consecutive slots and a page closes once its slots are used.
		/// Only names containing "#" get the slot number, so other fields keep one name in every
		/// copy.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> returnFields = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				//we need to duplicate the record x times
				foreach (var set in data)
				{
					List<FieldData> pageSet = new List<FieldData>();
					// With FORMS_PER_PAGE 1 this loop runs once, so the page holds a single copy
					// of the record.
					for (var numberOnPage = 1; numberOnPage <= numberOfFormsPerPage; numberOnPage++)
					{
						foreach (var recordsData in set)
						{
							// The name is changed on the clone rather than on recordsData because
							// the same recordsData is cloned again for each later slot.
							FieldData clone = recordsData.Clone();
							if (clone.Name.Contains("#"))
							{
								// Example: a field named "Amount#" becomes "Amount#1" in slot 1
								// and "Amount#2" in slot 2.
								clone.Name = clone.Name + numberOnPage;
							}
							pageSet.Add(clone);
						}
					}
					returnFields.Add(pageSet);
				}
			}
			else
			{
				// pageNumber counts the slot within the current page, from 1 to
				// numberOfFormsPerPage; it is not a page index.
				var pageNumber = 1;
				List<FieldData> pageSet = new List<FieldData>();
				foreach (var set in data)
				{
					//duplicate the set changing the names to match the page number. Only allow max number per page
					foreach (var recordsData in set)
					{
						FieldData clone = recordsData.Clone();
						if (clone.Name.Contains("#"))
						{
							clone.Name = clone.Name + pageNumber;
						}
						pageSet.Add(clone);
					}
					pageNumber++;
					// With one slot per page, pageNumber is 2 after every record, so each record
					// closes its own page and the count restarts at 1.
					if (pageNumber > numberOfFormsPerPage)
					{
						returnFields.Add(pageSet);
						pageNumber = 1;
						pageSet = new List<FieldData>();
					}
				}
				// Adds the last, partly filled page; with one slot per page pageSet is always
				// empty at this point, so nothing is added.
				if (pageSet.Count > 0)
				{
					returnFields.Add(pageSet);
				}
			}
			return returnFields;
		}
	}

	/// <summary>
	/// makes call to the form's print functions
	/// </summary>

	[FormType("1099-R")]
	[FormYear(2020)]
	[Print("5141_LRB-1099R-2020-OUTPUT.pdf")]
	public class Print_5141_LRB_1099R_2020_OUTPUT : IPrint
	{
		/// <summary>
		/// Template resource for this two-slot layout; changing it selects a different embedded PDF
		/// while the grouping logic stays the same.
		/// </summary>
		public const string RESOURCE_NAME = "f0845e55-5e6a-4672-9e3d-8d2a01f943e6";
		/// <summary>
		/// Two records share a page in the slot-filling branch, and in the same-recipient branch
		/// each record appears twice on its own page.
		/// </summary>
		public const int FORMS_PER_PAGE = 2;

		public List<I_1099_R> ExtractOperableItems(List<object> objects)
		{
			Type isType = typeof(I_1099_R);
			List<I_1099_R> operableRecords = objects.Where(q => isType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();
			return operableRecords;
		}
		/// <summary>
		/// Example with FormKind not StandAlone: three records give two pages, the first holding
		/// records one and two, the second holding only record three.
		/// </summary>
		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			if (operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach (var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			// This stream is passed straight to Generate and is the only source of the template
			// for this call.
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}

			// The temporary file only bridges Generate.Save, which writes to a path, and the
			// MemoryStream handed back.
			var tempName = System.IO.Path.GetTempFileName();
			generate.Save(tempName);

			var outputMemoryStream = new MemoryStream(File.ReadAllBytes(tempName));
			outputMemoryStream.Position = 0;
			File.Delete(tempName);
			return outputMemoryStream;
		}
		public void Print(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			if(operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach(var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}
			// Render takes the list SaveToFiles returns plus the pre-printed offsets; PrintPdf is
			// the last step and its result is not passed back to the caller.
			List<string> generationResult = generate.SaveToFiles();
			Render r = new Render(generationResult, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			r.PrintPdf();
		}
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> returnFields = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				//we need to duplicate the record x times
				foreach (var set in data)
				{
					List<FieldData> pageSet = new List<FieldData>();
					// Example with 2 slots: fields "Payer" and "Gross#" become "Payer", "Gross#1",
					// "Payer", "Gross#2" on one page, so names without "#" repeat.
					for (var numberOnPage = 1; numberOnPage <= numberOfFormsPerPage; numberOnPage++)
					{
						foreach (var recordsData in set)
						{
							FieldData clone = recordsData.Clone();
							if (clone.Name.Contains("#"))
							{
								clone.Name = clone.Name + numberOnPage;
							}
							pageSet.Add(clone);
						}
					}
					returnFields.Add(pageSet);
				}
			}
			else
			{
				var pageNumber = 1;
				List<FieldData> pageSet = new List<FieldData>();
				foreach (var set in data)
				{
					//duplicate the set changing the names to match the page number. Only allow max number per page
					foreach (var recordsData in set)
					{
						FieldData clone = recordsData.Clone();
						if (clone.Name.Contains("#"))
						{
							clone.Name = clone.Name + pageNumber;
						}
						pageSet.Add(clone);
					}
					pageNumber++;
					// Trace with records A, B, C: A takes slot 1 and pageNumber becomes 2, B takes
					// slot 2 and pageNumber 3 exceeds 2, so page [A, B] closes and C starts a new
					// page in slot 1.
					if (pageNumber > numberOfFormsPerPage)
					{
						returnFields.Add(pageSet);
						pageNumber = 1;
						pageSet = new List<FieldData>();
					}
				}
				// In that trace C's page is still open when the loop ends and is added here; with
				// an even number of records pageSet is empty and nothing is added.
				if (pageSet.Count > 0)
				{
					returnFields.Add(pageSet);
				}
			}
			return returnFields;
		}
	}

	/// <summary>
	/// makes call to the form's print functions
	/// </summary>

	[FormType("1099-R")]
	[FormYear(2020)]
	[Print("5141_LRB-1099R-2020-Backer.pdf")]
	public class Print_5141_LRB_1099R_2020_Backer : IPrint
	{
		/// <summary>
		/// Template resource for this layout, looked up in the same way as in the other printers.
		/// </summary>
		public const string RESOURCE_NAME = "551341bd-2eb3-487e-b59f-72cb61997641";
		/// <summary>
		/// With 0 slots, the same-recipient branch of FillFormsData gives each record an empty
		/// field list. The slot-filling branch still gives each record its own page with "#" names
		/// ending in 1.
		/// </summary>
		public const int FORMS_PER_PAGE = 0;

		public List<I_1099_R> ExtractOperableItems(List<object> objects)
		{
			Type isType = typeof(I_1099_R);
			List<I_1099_R> operableRecords = objects.Where(q => isType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();
			return operableRecords;
		}
		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			if (operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach (var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			// With zero slots and a StandAlone FormKind, each call here receives an empty list,
			// one per record.
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}

			var tempName = System.IO.Path.GetTempFileName();
			generate.Save(tempName);

			var outputMemoryStream = new MemoryStream(File.ReadAllBytes(tempName));
			outputMemoryStream.Position = 0;
			File.Delete(tempName);
			return outputMemoryStream;
		}
		public void Print(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			if(operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach(var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}
			List<string> generationResult = generate.SaveToFiles();
			Render r = new Render(generationResult, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			r.PrintPdf();
		}
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> returnFields = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				//we need to duplicate the record x times
				foreach (var set in data)
				{
					List<FieldData> pageSet = new List<FieldData>();
					// When numberOfFormsPerPage is 0, the test 1 <= 0 fails at once, yet the empty
					// pageSet is still added below.
					for (var numberOnPage = 1; numberOnPage <= numberOfFormsPerPage; numberOnPage++)
					{
						foreach (var recordsData in set)
						{
							FieldData clone = recordsData.Clone();
							if (clone.Name.Contains("#"))
							{
								clone.Name = clone.Name + numberOnPage;
							}
							pageSet.Add(clone);
						}
					}
					returnFields.Add(pageSet);
				}
			}
			else
			{
				var pageNumber = 1;
				List<FieldData> pageSet = new List<FieldData>();
				foreach (var set in data)
				{
					//duplicate the set changing the names to match the page number. Only allow max number per page
					foreach (var recordsData in set)
					{
						FieldData clone = recordsData.Clone();
						if (clone.Name.Contains("#"))
						{
							clone.Name = clone.Name + pageNumber;
						}
						pageSet.Add(clone);
					}
					pageNumber++;
					// With 0 slots this is true after every record, because pageNumber is already
					// 2 after the increment.
					if (pageNumber > numberOfFormsPerPage)
					{
						returnFields.Add(pageSet);
						pageNumber = 1;
						pageSet = new List<FieldData>();
					}
				}
				// With 0 slots pageSet is reset after each record, so this adds nothing.
				if (pageSet.Count > 0)
				{
					returnFields.Add(pageSet);
				}
			}
			return returnFields;
		}
	}

	/// <summary>
	/// makes call to the form's print functions
	/// </summary>

	[FormType("1099-R")]
	[FormYear(2020)]
	[Print("5142_LRC-1099R-2020-Backer-FrVwng.pdf")]
	public class Print_5142_LRC_1099R_2020_Backer_FrVwng : IPrint
	{
		/// <summary>
		/// Resource for the 5142 layout; apart from the attributes and this name, the class behaves
		/// like the first printer, with one slot per page.
		/// </summary>
		public const string RESOURCE_NAME = "f81fd15c-93c7-4181-8f5e-66e0b1fedbae";
		public const int FORMS_PER_PAGE = 1;

		public List<I_1099_R> ExtractOperableItems(List<object> objects)
		{
			Type isType = typeof(I_1099_R);
			List<I_1099_R> operableRecords = objects.Where(q => isType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_R)q).ToList();
			return operableRecords;
		}
		public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			// As in the other printers, the check runs after filtering, so a list holding only
			// objects of other types fails here too.
			if (operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach (var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}

			// The path is unique per call, so concurrent PDF builds do not write to the same file.
			var tempName = System.IO.Path.GetTempFileName();
			generate.Save(tempName);

			var outputMemoryStream = new MemoryStream(File.ReadAllBytes(tempName));
			outputMemoryStream.Position = 0;
			File.Delete(tempName);
			return outputMemoryStream;
		}
		public void Print(List<object> forms, PrintParameters parameters)
		{
			//get the important items from forms
			List<I_1099_R> operableRecords = ExtractOperableItems(forms);
			if(operableRecords.Count == 0)
			{
				throw new Exception("No printable forms found");
			}
			List<List<FieldData>> allFieldsData = new List<List<FieldData>>();
			foreach(var form in operableRecords)
			{
				_1099_R form_ = (form as _1099_R);
				allFieldsData.Add(form_.ToFieldData());
			}
			//get the properly filled out data for the form
			List<List<FieldData>> formsData = FillFormsData(allFieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.StandAlone);
			//create the generate and render
			Assembly _assembly = Assembly.GetExecutingAssembly();
			Stream outputStream = _assembly.GetManifestResourceStream(RESOURCE_NAME);
			Generate generate = new Generate(outputStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.StandAlone);
			foreach (var _data in formsData)
			{
				generate.ApplyDataToPage(_data);
			}
			// SaveToFiles leaves its output for Render, unlike PrintToPDF, where the temporary
			// file is read back and deleted.
			List<string> generationResult = generate.SaveToFiles();
			Render r = new Render(generationResult, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
			r.PrintPdf();
		}
		/// <summary>
		/// With FORMS_PER_PAGE 1, both branches give the same result: one page per record, with "#"
		/// names ending in 1.
		/// </summary>
		private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage)
		{
			List<List<FieldData>> returnFields = new List<List<FieldData>>();
			if (sameRecipientPerPage)
			{
				//we need to duplicate the record x times
				foreach (var set in data)
				{
					List<FieldData> pageSet = new List<FieldData>();
					for (var numberOnPage = 1; numberOnPage <= numberOfFormsPerPage; numberOnPage++)
					{
						foreach (var recordsData in set)
						{
							FieldData clone = recordsData.Clone();
							if (clone.Name.Contains("#"))
							{
								clone.Name = clone.Name + numberOnPage;
							}
							pageSet.Add(clone);
						}
					}
					returnFields.Add(pageSet);
				}
			}
			else
			{
				var pageNumber = 1;
				List<FieldData> pageSet = new List<FieldData>();
				foreach (var set in data)
				{
					//duplicate the set changing the names to match the page number. Only allow max number per page
					foreach (var recordsData in set)
					{
						FieldData clone = recordsData.Clone();
						if (clone.Name.Contains("#"))
						{
							clone.Name = clone.Name + pageNumber;
						}
						pageSet.Add(clone);
					}
					pageNumber++;
					// pageNumber reaches 2 after each record, so every page closes immediately and
					// holds exactly one record.
					if (pageNumber > numberOfFormsPerPage)
					{
						returnFields.Add(pageSet);
						pageNumber = 1;
						pageSet = new List<FieldData>();
					}
				}
				// Reached with an empty pageSet for this one-slot layout, so no extra page is ever
				// added here.
				if (pageSet.Count > 0)
				{
					returnFields.Add(pageSet);
				}
			}
			return returnFields;
		}
	}
}
