/*
 * Fills an embedded PDF template with W-2 data and either returns the result as a stream or sends
 * it to a printer. There are five IPrint classes, and they differ only in their attributes,
 * RESOURCE_NAME and FORMS_PER_PAGE. Each entry point keeps the IW_2 items from its input, turns
 * each into a FieldData list with ToFieldData, and groups those lists into pages with
 * FillFormsData. Grouping appends a 1-based slot number to field names that contain "#", so
 * several forms can share one page. Each page group is applied through Generate, and the result is
 * either copied into a MemoryStream or saved to files for Render. No state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Web.UI;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;
using FireFormInterfaces;
using FireFormData;
using FireFormCode;
using FireFormInterfaces.Forms2020;
using FireFormData.Forms2020;

namespace LanviLor.Forms2020     
{
	[ FormType( "W-2" ) ]
	[ FormYear( 2020 ) ]
	[ Print( "5218_L4DN-W2-2020_Output.pdf" ) ]

	public class Print_5218_L4DN_W2_2020_Output :
	IPrint
	{
		/// <summary>
		/// Manifest resource name of the embedded PDF template. GetManifestResourceStream returns
		/// null when the executing assembly embeds no resource with this name.
		/// </summary>
		public const	string	RESOURCE_NAME	= "57b45263-368f-49e4-ad61-8b8bd7932cfc";
		/// <summary>
		/// Number of slots that FillFormsData fills on one page. With 4, the "#" suffixes run from
		/// 1 to 4.
		/// </summary>
		public const	int		FORMS_PER_PAGE	= 4;

		/// <summary>
		/// Keeps, in input order, each object whose runtime type implements IW_2, and casts it.
		/// Other objects are dropped without notice. A null element throws, because GetType is
		/// called on it. The result may be empty, and both public methods treat that as an error.
		/// </summary>
		public List< IW_2 > ExtractOperableItems( List< Object > objects )
		{
			var type	= typeof( IW_2 );
			var data	= objects.Where
			(
				q	=> type.IsAssignableFrom( q.GetType() )
			).Select
			(
				q	=> (IW_2)q
			).ToList();

			return data;
		}

		public Stream PrintToPDF( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			// Thrown before the template is opened, so input with no IW_2 items never produces a
			// PDF.
			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				// Field data comes only from W_2 instances; the as cast gives null for any other
				// IW_2 implementation.
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			// FromPersonsPerPage selects the mode where each person fills every slot of their own
			// page. Any other FormKind packs different people into consecutive slots.
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			// The last flag is true only for the DirectPrintReplace print type. The template
			// stream is passed on here and is not disposed in this method.
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			// Each inner list is applied as one page, in the order FillFormsData built them.
			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// GetTempFileName creates an empty file with a unique name, and Save then writes the
			// filled document into it.
			var tempFilename	= Path.GetTempFileName();

			itemPdf.Save( tempFilename );

			// The bytes are copied into memory so the temporary file can be deleted before
			// returning. The caller owns the returned stream.
			var ms	= new MemoryStream( File.ReadAllBytes( tempFilename ) );

			ms.Position	= 0;

			// If Save or the read throws, this line is never reached and the file stays in the
			// temp folder.
			File.Delete( tempFilename );

			return ms;
		}

		/// <summary>
		/// Runs the same steps as PrintToPDF up to filling the pages, but sends the filled document
		/// to the printer instead of returning it.
		/// </summary>
		public void Print( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// The files from SaveToFiles go to Render together with the pre-printed offsets, and
			// PrintPdf then prints them.
			var tempFiles	= itemPdf.SaveToFiles();
			var render		= new Render( tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset );

			render.PrintPdf();
		}

		/// <summary>
		/// Groups per-form field lists into per-page lists and suffixes every field name containing
		/// "#" with its slot number. Example with 4 slots and six forms in packing mode: forms 1 to
		/// 4 get suffixes 1 to 4 and make one page; forms 5 and 6 get 1 and 2 and make a second,
		/// partly filled page. Fields without "#" are added unchanged, so they repeat under the
		/// same name on a shared page.
		/// </summary>
		private List< List< FieldData > > FillFormsData( List< List< FieldData > > data, int numberOfFormsPerPage, bool sameRecipientPerPage )
		{
			var list	= new List< List< FieldData > >();

			if( sameRecipientPerPage )
			{
				// Each person yields exactly one page holding numberOfFormsPerPage copies of their
				// fields. With 4, a field named "Box#" appears as "Box#1" through "Box#4".
				foreach( var person in data )
				{
					var a_frm	= new List< FieldData >();

					for( var i = 1; i <= numberOfFormsPerPage; i++ )
					{
						foreach( var field in person )
						{
							// The rename is done on the value Clone returns. The entries in person
							// are read again for every i, so they must not keep a suffix from an
							// earlier pass.
							var clone	= field.Clone();

							if( clone.Name.Contains( "#" ) )
							{
								clone.Name	= $"{clone.Name}{i}";
							}
							a_frm.Add( clone );
						}
					}
					list.Add( a_frm );
				}
			}
			else
			{
				// i is the 1-based slot the next form takes on the current page.
				var i			= 1;
				var a_frm		= new List< FieldData >();

				foreach( var person in data )
				{
					foreach( var field in person )
					{
						var clone	= field.Clone();

						if( clone.Name.Contains( "#" ) )
						{
							clone.Name	= $"{clone.Name}{i}";
						}
						a_frm.Add( clone );
					}

					// After the last slot is filled, the page is closed. i is set to 0 so that the
					// i++ below starts the next page at slot 1.
					if( i >= numberOfFormsPerPage )
					{
						list.Add( a_frm );
						i		= 0;
						a_frm	= new List< FieldData >();
					}
					i++;
				}
				// A final, partly filled page is kept. When the form count is an exact multiple of
				// the slot count, a_frm is empty here and no blank page is added.
				if( a_frm.Count > 0 )
				{
					list.Add( a_frm );
				}
			}
			return list;
		}
	}

	/// <summary>
	/// Runs the same pipeline as the four-slot class, with its own template and one form per page.
	/// </summary>
	[ FormType( "W-2" ) ]
	[ FormYear( 2020 ) ]
	[ Print( "W2_Copy1-2020-FrVwing.pdf" ) ]

	public class PrintW2_Copy1_2020_FrVwing :
	IPrint
	{
		public const	string	RESOURCE_NAME	= "1fda6c07-4607-4c10-ae61-ecebfe572bff";
		/// <summary>
		/// With 1 slot, both branches of FillFormsData give one page per form, with every "#" name
		/// suffixed 1. So FormKind does not change the output of this class.
		/// </summary>
		public const	int		FORMS_PER_PAGE	= 1;

		/// <summary>
		/// Applies the same IW_2 filter as the other classes; items that do not implement IW_2 are
		/// skipped, not reported.
		/// </summary>
		public List< IW_2 > ExtractOperableItems( List< Object > objects )
		{
			var type	= typeof( IW_2 );
			var data	= objects.Where
			(
				q	=> type.IsAssignableFrom( q.GetType() )
			).Select
			(
				q	=> (IW_2)q
			).ToList();

			return data;
		}

		public Stream PrintToPDF( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			// Stops with an exception instead of producing an empty document.
			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// The document goes through a temporary file because Save takes a file name; its bytes
			// are then read back into memory.
			var tempFilename	= Path.GetTempFileName();

			itemPdf.Save( tempFilename );

			var ms	= new MemoryStream( File.ReadAllBytes( tempFilename ) );

			ms.Position	= 0;

			File.Delete( tempFilename );

			return ms;
		}

		/// <summary>
		/// Prints directly, so no stream reaches the caller.
		/// </summary>
		public void Print( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			var tempFiles	= itemPdf.SaveToFiles();
			var render		= new Render( tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset );

			render.PrintPdf();
		}

		/// <summary>
		/// Trace for this class's single slot in packing mode: i starts at 1, a form is added, 1
		/// &gt;= 1 closes the page, and i returns to 1 for the next form.
		/// </summary>
		private List< List< FieldData > > FillFormsData( List< List< FieldData > > data, int numberOfFormsPerPage, bool sameRecipientPerPage )
		{
			var list	= new List< List< FieldData > >();

			if( sameRecipientPerPage )
			{
				foreach( var person in data )
				{
					var a_frm	= new List< FieldData >();

					for( var i = 1; i <= numberOfFormsPerPage; i++ )
					{
						foreach( var field in person )
						{
							var clone	= field.Clone();

							if( clone.Name.Contains( "#" ) )
							{
								clone.Name	= $"{clone.Name}{i}";
							}
							a_frm.Add( clone );
						}
					}
					list.Add( a_frm );
				}
			}
			else
			{
				var i			= 1;
				var a_frm		= new List< FieldData >();

				foreach( var person in data )
				{
					foreach( var field in person )
					{
						var clone	= field.Clone();

						if( clone.Name.Contains( "#" ) )
						{
							clone.Name	= $"{clone.Name}{i}";
						}
						a_frm.Add( clone );
					}

					if( i >= numberOfFormsPerPage )
					{
						list.Add( a_frm );
						i		= 0;
						a_frm	= new List< FieldData >();
					}
					i++;
				}
				// With one slot, every page is closed inside the loop, so this check never adds a
				// page here.
				if( a_frm.Count > 0 )
				{
					list.Add( a_frm );
				}
			}
			return list;
		}
	}

	/// <summary>
	/// Runs the same pipeline again with its own template, but sets the slot count to 0.
	/// </summary>
	[ FormType( "W-2" ) ]
	[ FormYear( 2020 ) ]
	[ Print( "5203_LW2C-W2-2020_Backer.pdf" ) ]

	public class Print_5203_LW2C_W2_2020_Backer :
	IPrint
	{
		public const	string	RESOURCE_NAME	= "3ceb0337-e19f-4212-83ad-3d4f076cd0e3";
		/// <summary>
		/// With 0, the same-recipient branch runs its copy loop zero times and adds one empty field
		/// list per form. The packing branch closes a page after every form, since 1 &gt;= 0,
		/// giving one page per form with suffix 1.
		/// </summary>
		public const	int		FORMS_PER_PAGE	= 0;

		public List< IW_2 > ExtractOperableItems( List< Object > objects )
		{
			var type	= typeof( IW_2 );
			var data	= objects.Where
			(
				q	=> type.IsAssignableFrom( q.GetType() )
			).Select
			(
				q	=> (IW_2)q
			).ToList();

			return data;
		}

		public Stream PrintToPDF( List< Object > forms, PrintParameters parameters )
		{
			// An empty input list or one without IW_2 items ends in the exception below.
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// Each call gets a fresh temp file name, so concurrent calls do not write into the
			// same file.
			var tempFilename	= Path.GetTempFileName();

			itemPdf.Save( tempFilename );

			var ms	= new MemoryStream( File.ReadAllBytes( tempFilename ) );

			ms.Position	= 0;

			File.Delete( tempFilename );

			return ms;
		}

		public void Print( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// Which pages reach Render depends on FillFormsData: in same-recipient mode those
			// pages carry no field data for this class.
			var tempFiles	= itemPdf.SaveToFiles();
			var render		= new Render( tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset );

			render.PrintPdf();
		}

		private List< List< FieldData > > FillFormsData( List< List< FieldData > > data, int numberOfFormsPerPage, bool sameRecipientPerPage )
		{
			var list	= new List< List< FieldData > >();

			if( sameRecipientPerPage )
			{
				foreach( var person in data )
				{
					var a_frm	= new List< FieldData >();

					// With numberOfFormsPerPage at 0, this loop body never runs.
					for( var i = 1; i <= numberOfFormsPerPage; i++ )
					{
						foreach( var field in person )
						{
							var clone	= field.Clone();

							if( clone.Name.Contains( "#" ) )
							{
								clone.Name	= $"{clone.Name}{i}";
							}
							a_frm.Add( clone );
						}
					}
					list.Add( a_frm );
				}
			}
			else
			{
				var i			= 1;
				var a_frm		= new List< FieldData >();

				foreach( var person in data )
				{
					foreach( var field in person )
					{
						var clone	= field.Clone();

						if( clone.Name.Contains( "#" ) )
						{
							clone.Name	= $"{clone.Name}{i}";
						}
						a_frm.Add( clone );
					}

					// With 0 slots this is always true, so i is reset after every form and each
					// suffix is 1.
					if( i >= numberOfFormsPerPage )
					{
						list.Add( a_frm );
						i		= 0;
						a_frm	= new List< FieldData >();
					}
					i++;
				}
				if( a_frm.Count > 0 )
				{
					list.Add( a_frm );
				}
			}
			return list;
		}
	}

	/// <summary>
	/// Runs the same pipeline once more with its own template and one form per page.
	/// </summary>
	[ FormType( "W-2" ) ]
	[ FormYear( 2020 ) ]
	[ Print( "W2_Copy2-2020-FrVwng.pdf" ) ]

	public class PrintW2_Copy2_2020_FrVwng :
	IPrint
	{
		public const	string	RESOURCE_NAME	= "094bef76-8f67-4db8-a3fb-7914bda0b8c9";
		/// <summary>
		/// As with the other one-slot class, each form fills exactly one page in either FormKind.
		/// </summary>
		public const	int		FORMS_PER_PAGE	= 1;

		public List< IW_2 > ExtractOperableItems( List< Object > objects )
		{
			var type	= typeof( IW_2 );
			var data	= objects.Where
			(
				q	=> type.IsAssignableFrom( q.GetType() )
			).Select
			(
				q	=> (IW_2)q
			).ToList();

			return data;
		}

		public Stream PrintToPDF( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			// The template is looked up by RESOURCE_NAME each call, so a separate stream is opened
			// for every call.
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			var tempFilename	= Path.GetTempFileName();

			itemPdf.Save( tempFilename );

			// ReadAllBytes loads the whole document at once, so memory use grows with the page
			// count.
			var ms	= new MemoryStream( File.ReadAllBytes( tempFilename ) );

			ms.Position	= 0;

			File.Delete( tempFilename );

			return ms;
		}

		public void Print( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// Render receives the saved files together with the offset values from parameters.
			var tempFiles	= itemPdf.SaveToFiles();
			var render		= new Render( tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset );

			render.PrintPdf();
		}

		private List< List< FieldData > > FillFormsData( List< List< FieldData > > data, int numberOfFormsPerPage, bool sameRecipientPerPage )
		{
			var list	= new List< List< FieldData > >();

			if( sameRecipientPerPage )
			{
				foreach( var person in data )
				{
					var a_frm	= new List< FieldData >();

					for( var i = 1; i <= numberOfFormsPerPage; i++ )
					{
						foreach( var field in person )
						{
							var clone	= field.Clone();

							if( clone.Name.Contains( "#" ) )
							{
								clone.Name	= $"{clone.Name}{i}";
							}
							a_frm.Add( clone );
						}
					}
					list.Add( a_frm );
				}
			}
			else
			{
				var i			= 1;
				var a_frm		= new List< FieldData >();

				foreach( var person in data )
				{
					foreach( var field in person )
					{
						var clone	= field.Clone();

						if( clone.Name.Contains( "#" ) )
						{
							clone.Name	= $"{clone.Name}{i}";
						}
						a_frm.Add( clone );
					}

					// With one slot, this closes a page after each form.
					if( i >= numberOfFormsPerPage )
					{
						list.Add( a_frm );
						i		= 0;
						a_frm	= new List< FieldData >();
					}
					i++;
				}
				if( a_frm.Count > 0 )
				{
					list.Add( a_frm );
				}
			}
			return list;
		}
	}

	/// <summary>
	/// Runs the same pipeline with its own template and one form per page.
	/// </summary>
	[ FormType( "W-2" ) ]
	[ FormYear( 2020 ) ]
	[ Print( "5202_LW2B_W2-2020-Backer_FrVwing.pdf" ) ]

	public class Print_5202_LW2B_W2_2020_Backer_FrVwing :
	IPrint
	{
		public const	string	RESOURCE_NAME	= "af9cd02d-0f89-4cb4-b7a2-218decfdfb4f";
		/// <summary>
		/// One slot gives one page per form, with every "#" name suffixed 1.
		/// </summary>
		public const	int		FORMS_PER_PAGE	= 1;

		public List< IW_2 > ExtractOperableItems( List< Object > objects )
		{
			var type	= typeof( IW_2 );
			var data	= objects.Where
			(
				q	=> type.IsAssignableFrom( q.GetType() )
			).Select
			(
				q	=> (IW_2)q
			).ToList();

			return data;
		}

		public Stream PrintToPDF( List< Object > forms, PrintParameters parameters )
		{
			// Only items whose type implements IW_2 continue past this point.
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			// FormKind is passed on, but with one slot both modes give the same pages.
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			var tempFilename	= Path.GetTempFileName();

			itemPdf.Save( tempFilename );

			// The returned MemoryStream is built from the saved bytes and starts at position 0.
			var ms	= new MemoryStream( File.ReadAllBytes( tempFilename ) );

			ms.Position	= 0;

			File.Delete( tempFilename );

			return ms;
		}

		public void Print( List< Object > forms, PrintParameters parameters )
		{
			var formsList	= ExtractOperableItems( forms );

			if( formsList.Count == 0 )
			{
				throw new Exception( "No printable forms found" );
			}
			var data	= new List< List< FieldData > >();

			foreach( var form in formsList )
			{
				var obj	= form as W_2;

				data.Add( obj.ToFieldData() );
			}
			var list	= FillFormsData
			(
				data,
				FORMS_PER_PAGE,
				parameters.FormKind == PrintParameters.FormKindEnum.FromPersonsPerPage
			);
			var assembly	= Assembly.GetExecutingAssembly();
			var stream		= assembly.GetManifestResourceStream( RESOURCE_NAME );
			var itemPdf		= new Generate
			(
				stream,
				parameters.IsDraft,
				parameters.PrintType == PrintParameters.PrintTypeEnum.DirectPrintReplace
			);

			foreach( var fields in list )
			{
				itemPdf.ApplyDataToPage( fields );
			}
			// SaveToFiles is used here instead of Save because Render takes its input as files.
			var tempFiles	= itemPdf.SaveToFiles();
			var render		= new Render( tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset );

			render.PrintPdf();
		}

		/// <summary>
		/// Has the same grouping rules as the other copies. With this class's single slot, each
		/// form becomes its own page.
		/// </summary>
		private List< List< FieldData > > FillFormsData( List< List< FieldData > > data, int numberOfFormsPerPage, bool sameRecipientPerPage )
		{
			var list	= new List< List< FieldData > >();

			if( sameRecipientPerPage )
			{
				foreach( var person in data )
				{
					var a_frm	= new List< FieldData >();

					for( var i = 1; i <= numberOfFormsPerPage; i++ )
					{
						foreach( var field in person )
						{
							var clone	= field.Clone();

							if( clone.Name.Contains( "#" ) )
							{
								clone.Name	= $"{clone.Name}{i}";
							}
							a_frm.Add( clone );
						}
					}
					list.Add( a_frm );
				}
			}
			else
			{
				var i			= 1;
				var a_frm		= new List< FieldData >();

				foreach( var person in data )
				{
					foreach( var field in person )
					{
						var clone	= field.Clone();

						if( clone.Name.Contains( "#" ) )
						{
							clone.Name	= $"{clone.Name}{i}";
						}
						a_frm.Add( clone );
					}

					// A page is closed as soon as its single slot is filled.
					if( i >= numberOfFormsPerPage )
					{
						list.Add( a_frm );
						i		= 0;
						a_frm	= new List< FieldData >();
					}
					i++;
				}
				// Only a non-empty remainder becomes a page, and with one slot none is left over.
				if( a_frm.Count > 0 )
				{
					list.Add( a_frm );
				}
			}
			// The result holds one list per page, in input order. It is empty only when data is
			// empty.
			return list;
		}
	}
}
