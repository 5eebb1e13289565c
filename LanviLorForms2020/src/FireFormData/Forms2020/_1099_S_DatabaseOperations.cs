/*
 * Moves 1099-S records between in-memory objects that implement I_1099_S and the SQL Server table
 * [Forms2020].[1099-S]. Every batch travels as one table-valued parameter, @rows, of type
 * Forms2020.1099-S_tbl. Each public Select, Insert, Update and Delete call checks the connection,
 * builds SQL text, converts the filtered objects into a DataTable and runs one command; all but
 * Delete build their text from the column list of that table type. Select then copies the returned
 * columns back onto the same objects, matched by Id. The column list is read once from the
 * database catalog and cached in a static list shared by all instances. SetConnection must come
 * before any operation, and the optional encryption functions decide whether the two tax-ID fields
 * are stored in their plain columns or in their _enc companions.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace FireFormData.Forms2020
{
	/// <summary>
	/// Instances keep state between calls: the connection and transaction, the encrypt and decrypt
	/// functions, and the Id-to-object map built by the last Select, Update or Delete. One instance
	/// therefore works against one connection at a time.
	/// </summary>
	[FormType("1099-S")]
	[FormYear(2020)]
	[DataOperations]
	public class _1099_S_DatabaseOperations : IDatabaseOperations
	{
		/// <summary>
		/// Set only by SetConnection, and CheckConnection rejects every operation while it is null.
		/// This class opens the connection when it finds it closed and never closes it.
		/// </summary>
		private SqlConnection _connection;
		/// <summary>
		/// May be null. When set, every command is enlisted in it, which SqlClient requires for
		/// commands run on a connection that has a pending local transaction.
		/// </summary>
		private SqlTransaction _transaction;
		/// <summary>
		/// Applied to the two tax-ID fields on write. When null, those fields are written to their
		/// plain columns and their _enc columns get an empty string.
		/// </summary>
		private Func<string, string> _encrypt;
		/// <summary>
		/// Used on read only when a plain tax-ID column is blank. When null, the plain column is
		/// read as it is and the _enc column is ignored.
		/// </summary>
		private Func<string, string> _decrypt;

		/// <summary>
		/// Either argument may be null, and the two are checked independently. Setting only decrypt
		/// still turns _enc values back into text on read, while writes go to the plain columns.
		/// </summary>
		public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
		{
			_encrypt = encrypt;
			_decrypt = decrypt;
		}

		/// <summary>
		/// Copies the connection and transaction out of the wrapper, and a later call replaces
		/// both. A null Transaction makes commands run outside any explicit transaction.
		/// </summary>
		public void SetConnection(IDatabaseConnection connection)
		{
			_connection = connection.Connection;
			_transaction = connection.Transaction;
		}

		/// <summary>
		/// The Id map must be filled from the caller's objects before ExecuteData runs, because
		/// each result row is matched back to its object by Id and written into it. Objects whose
		/// Id has no stored row are left unchanged. Errors from the query or from mapping come back
		/// in the result, while a missing connection, a duplicate Id or a failure reading the
		/// column list throws.
		/// </summary>
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetSelectSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteData(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Sends every filtered object as a new row, Id included, so Ids come from the objects and
		/// are not generated here. No Id map is built because nothing is read back.
		/// </summary>
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetInsertSql();
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Overwrites every mapped column of stored rows whose Id matches an object; objects with
		/// no matching row change nothing, and the call still succeeds. FillDictionary rejects
		/// duplicate Ids before the command runs, although ExecuteSql never reads the map.
		/// </summary>
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetUpdateSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Removes stored rows whose Id appears among the objects. Only Id is used by the SQL, but
		/// the full row data is still built and sent.
		/// </summary>
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetDeleteSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Keeps only items whose runtime type implements I_1099_S and casts them. The cast keeps
		/// object identity, so writes made through the returned list land in the caller's objects.
		/// A null item throws NullReferenceException from GetType, and an empty input yields an
		/// empty list.
		/// </summary>
		private List<I_1099_S> ChangeListType(List<object> objects)
		{
			Type interfaceType = typeof(I_1099_S);
			
			List<I_1099_S> dataItems = objects
			.Where(q => interfaceType.IsAssignableFrom(q.GetType()))
			.Select(q => (I_1099_S)q)
			.ToList();
			return dataItems;
		}

		/// <summary>
		/// Uses the same filter as ChangeListType but returns the items as object, in their
		/// original order. It needs no connection.
		/// </summary>
		public List<object> ExtractOperableItems(List<object> objects)
		{
			Type type = typeof(I_1099_S);
			List<object> dataItems = objects
			.Where(q => type.IsAssignableFrom(q.GetType()))
			.ToList();
			return dataItems;
		}

		/// <summary>
		/// Only the connection is checked. Without this check, a null connection would surface
		/// later as a NullReferenceException when its State is read.
		/// </summary>
		private void CheckConnection()
		{
			if (_connection == null)
			{
				throw new Exception("SetConnection must be called before other methods");
			}
		}

		private void ClearDictionaries()
		{
			_IdDataObjectDict.Clear();
		}

		/// <summary>
		/// ToDictionary throws ArgumentException when two objects share an Id, so a batch with a
		/// duplicate Id is rejected before any SQL runs. On success the new map replaces the
		/// cleared one.
		/// </summary>
		private void FillDictionary(List<I_1099_S> dataItems)
		{
			ClearDictionaries();
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
		}

		/// <summary>
		/// Holds the Id-to-object map from the last Select, Update or Delete. ExecuteData uses it
		/// to find which caller object a result row belongs to.
		/// </summary>
		private Dictionary<long, I_1099_S> _IdDataObjectDict = new Dictionary<long, I_1099_S>();
		private Dictionary<Guid, I_1099_S> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1099_S>();
		/// <summary>
		/// Static, so the table type's column names are read once per process and shared by every
		/// instance. An empty list means they are not loaded yet.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();

		/// <summary>
		/// Runs a query and writes its result rows back into the caller's objects. The table value
		/// is built before the try, so errors there reach the caller; errors from the query or from
		/// mapping return a failed result carrying the exception and the SQL.
		/// </summary>
		private DatabaseOperationResult ExecuteData(List<I_1099_S> dataItems, string sql)
		{
			// Opening only when Closed leaves an already open connection as it is.
			if (_connection.State == System.Data.ConnectionState.Closed) _connection.Open();

			using (SqlCommand cmd = new SqlCommand())
			{
				if (_transaction != null) cmd.Transaction = _transaction;
				cmd.Connection = _connection;
				cmd.CommandType = System.Data.CommandType.Text;
				cmd.CommandText = sql;
				var tbl = GetDataIntoTableValue(dataItems);
				// Every generated statement reads from @rows, and TypeName must name the server
				// table type whose columns GetTableParameterColumnNames listed.
				SqlParameter pTable = new SqlParameter("@rows", SqlDbType.Structured) { Value = tbl, TypeName = "Forms2020.1099-S_tbl" };
				cmd.Parameters.Add(pTable);
				try
				{
					using (SqlDataAdapter da = new SqlDataAdapter(cmd))
					{
						DataSet ds = new DataSet();
						da.Fill(ds);
						// Only the first result set is mapped; the select statement yields one.
						DataTable dataTable = ds.Tables[0];
						foreach (DataRow row in dataTable.Rows)
						{
							// A result row whose Id is not in the map throws, and the catch below
							// turns that into a failed result. Objects mapped from earlier rows
							// keep their new values.
							I_1099_S dataObject = FindDataObjectUsingDataRow(row);
							if (dataObject == null) throw new Exception("Value not found when mapping results");
							FillObjectFromDataRow(row, dataObject);
						}
					}
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception ex)
				{
					return new DatabaseOperationResult(false, ex, sql);
				}
			}
		}

		/// <summary>
		/// Casts Id to long, so the Id column must come back as bigint; any other SQL type or a
		/// NULL makes the cast throw. Returns null when the Id was not in the submitted batch.
		/// </summary>
		private I_1099_S FindDataObjectUsingDataRow(DataRow row)
		{
			long id = (long)row["Id"];
			
			if (_IdDataObjectDict.ContainsKey(id))
			{
				return _IdDataObjectDict[id];
			}
			
			return null;
		}

		/// <summary>
		/// Copies every column that exists in the table type from the result row onto the object.
		/// Each name checked here is one GetSelectSql adds under the same condition, so the two
		/// must change together. Field&lt;T&gt; turns DBNull into null for the string and nullable
		/// targets.
		/// </summary>
		private void FillObjectFromDataRow(DataRow row, I_1099_S dataObject)
		{
			var columns = GetTableParameterColumnNames("Forms2020", "1099-S_tbl");
			HashSet<string> columnsInTable = new HashSet<string>();
			foreach (string column in columns)
			{
				columnsInTable.Add(column);
			}
			
			// Id is written back from the row, so the object ends up holding the stored value.
			dataObject.Id = (long)row["Id"];
            // With decrypt set, a non-blank plain column wins, and the _enc column is decrypted
            // only when the plain one is null, empty or whitespace. A row written with encryption
            // has an empty string in FILERS_federal_ID_no_ and the cipher text in
            // FILERS_federal_ID_no__enc, so the decrypt branch runs. This matches
            // GetDataIntoTableValue, which blanks the plain column when it encrypts.
            if (columnsInTable.Contains("FILERS_federal_ID_no_"))
            {
                if (_decrypt != null)
                {
                    if (!string.IsNullOrWhiteSpace(row.Field<string>("FILERS_federal_ID_no_"))) dataObject.FILERS_federal_ID_no_ = row.Field<string>("FILERS_federal_ID_no_");
                    else dataObject.FILERS_federal_ID_no_ = _decrypt(row.Field<string>("FILERS_federal_ID_no__enc"));
                }
                else
                {
                    dataObject.FILERS_federal_ID_no_ = row.Field<string>("FILERS_federal_ID_no_");
                }
            }
			if (columnsInTable.Contains("FILERS_Name1_"))
			{
				dataObject.FILERS_Name1_ = row.Field<string>("FILERS_Name1_");
			}
			if (columnsInTable.Contains("FILERS_address1_"))
			{
				dataObject.FILERS_address1_ = row.Field<string>("FILERS_address1_");
			}
			if (columnsInTable.Contains("FILERS_address2_"))
			{
				dataObject.FILERS_address2_ = row.Field<string>("FILERS_address2_");
			}
			if (columnsInTable.Contains("FILERS_city_"))
			{
				dataObject.FILERS_city_ = row.Field<string>("FILERS_city_");
			}
			if (columnsInTable.Contains("FILERS_state_"))
			{
				dataObject.FILERS_state_ = row.Field<string>("FILERS_state_");
			}
			if (columnsInTable.Contains("FILERS_country_code_"))
			{
				dataObject.FILERS_country_code_ = row.Field<string>("FILERS_country_code_");
			}
			if (columnsInTable.Contains("FILERS_ZIP_code_"))
			{
				dataObject.FILERS_ZIP_code_ = row.Field<string>("FILERS_ZIP_code_");
			}
			if (columnsInTable.Contains("FILERS_telephone_number_"))
			{
				dataObject.FILERS_telephone_number_ = row.Field<string>("FILERS_telephone_number_");
			}
			if (columnsInTable.Contains("FILERS_email_"))
			{
				dataObject.FILERS_email_ = row.Field<string>("FILERS_email_");
			}
            // Follows the same plain-or-decrypt rule as the filer's federal ID above.
            if (columnsInTable.Contains("TRANSFERORS_TIN_"))
            {
                if (_decrypt != null)
                {
                    if (!string.IsNullOrWhiteSpace(row.Field<string>("TRANSFERORS_TIN_"))) dataObject.TRANSFERORS_TIN_ = row.Field<string>("TRANSFERORS_TIN_");
                    else dataObject.TRANSFERORS_TIN_ = _decrypt(row.Field<string>("TRANSFERORS_TIN__enc"));
                }
                else
                {
                    dataObject.TRANSFERORS_TIN_ = row.Field<string>("TRANSFERORS_TIN_");
                }
            }
			if (columnsInTable.Contains("TRANSFERORS_Name1_"))
			{
				dataObject.TRANSFERORS_Name1_ = row.Field<string>("TRANSFERORS_Name1_");
			}
			if (columnsInTable.Contains("TRANSFERORS_Name2_"))
			{
				dataObject.TRANSFERORS_Name2_ = row.Field<string>("TRANSFERORS_Name2_");
			}
			if (columnsInTable.Contains("TRANSFERORS_Address1_"))
			{
				dataObject.TRANSFERORS_Address1_ = row.Field<string>("TRANSFERORS_Address1_");
			}
			if (columnsInTable.Contains("TRANSFERORS_Address2_"))
			{
				dataObject.TRANSFERORS_Address2_ = row.Field<string>("TRANSFERORS_Address2_");
			}
			if (columnsInTable.Contains("TRANSFERORS_city_"))
			{
				dataObject.TRANSFERORS_city_ = row.Field<string>("TRANSFERORS_city_");
			}
			if (columnsInTable.Contains("TRANSFERORS_state_"))
			{
				dataObject.TRANSFERORS_state_ = row.Field<string>("TRANSFERORS_state_");
			}
			if (columnsInTable.Contains("TRANSFERORS_country_"))
			{
				dataObject.TRANSFERORS_country_ = row.Field<string>("TRANSFERORS_country_");
			}
			if (columnsInTable.Contains("TRANSFERORS_ZIP_"))
			{
				dataObject.TRANSFERORS_ZIP_ = row.Field<string>("TRANSFERORS_ZIP_");
			}
			if (columnsInTable.Contains("TRANSFERORS_email_"))
			{
				dataObject.TRANSFERORS_email_ = row.Field<string>("TRANSFERORS_email_");
			}
			if (columnsInTable.Contains("TRANSFERORS_phone_"))
			{
				dataObject.TRANSFERORS_phone_ = row.Field<string>("TRANSFERORS_phone_");
			}
			// Field<DateTime?> needs the column to come back as a date/time type, and DBNull
			// becomes null. The decimal and bool fields below work the same way with their own
			// types.
			if (columnsInTable.Contains("Date_closing_"))
			{
				dataObject.Date_closing_ = row.Field<DateTime?>("Date_closing_");
			}
			if (columnsInTable.Contains("Gross_proceeds_"))
			{
				dataObject.Gross_proceeds_ = row.Field<decimal?>("Gross_proceeds_");
			}
			if (columnsInTable.Contains("Address_legal_description_"))
			{
				dataObject.Address_legal_description_ = row.Field<string>("Address_legal_description_");
			}
			if (columnsInTable.Contains("transferor_received_property_"))
			{
				dataObject.transferor_received_property_ = row.Field<bool?>("transferor_received_property_");
			}
			if (columnsInTable.Contains("transferor_foreign_person_"))
			{
				dataObject.transferor_foreign_person_ = row.Field<bool?>("transferor_foreign_person_");
			}
			if (columnsInTable.Contains("Buyers_realestate_tax_"))
			{
				dataObject.Buyers_realestate_tax_ = row.Field<decimal?>("Buyers_realestate_tax_");
			}
			if (columnsInTable.Contains("Account_number_"))
			{
				dataObject.Account_number_ = row.Field<string>("Account_number_");
			}
			if (columnsInTable.Contains("CORRECTED_"))
			{
				dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
			}
			if (columnsInTable.Contains("VOID_"))
			{
				dataObject.VOID_ = row.Field<bool?>("VOID_");
			}
		}

		/// <summary>
		/// Runs a statement that returns no rows. The affected-row count from ExecuteNonQuery is
		/// discarded, so an Update or Delete that matches nothing still succeeds.
		/// </summary>
		private DatabaseOperationResult ExecuteSql(List<I_1099_S> dataItems, string sql)
		{
			if (_connection.State == System.Data.ConnectionState.Closed) _connection.Open();

			using (SqlCommand cmd = new SqlCommand())
			{
				if (_transaction != null) cmd.Transaction = _transaction;
				cmd.Connection = _connection;
				cmd.CommandType = System.Data.CommandType.Text;
				cmd.CommandText = sql;
				// Built outside the try, so a missing column or a conversion error while filling
				// the DataTable reaches the caller instead of returning a failed result.
				var tbl = GetDataIntoTableValue(dataItems);
				SqlParameter pTable = new SqlParameter("@rows", SqlDbType.Structured) { Value = tbl, TypeName = "Forms2020.1099-S_tbl" };
				cmd.Parameters.Add(pTable);
				try
				{
					cmd.ExecuteNonQuery();
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception ex)
				{
					return new DatabaseOperationResult(false, ex, sql);
				}
			}
		}

		/// <summary>
		/// Builds the table-valued parameter: one DataTable column per table-type column, in
		/// catalog order, because SqlClient matches DataTable columns to the table type by
		/// position. It then adds one row per object. Columns are added without a type, so they are
		/// string columns, and non-string values are stored as text for the server to convert.
		/// </summary>
		private DataTable GetDataIntoTableValue(List<I_1099_S> dataItems)
		{
			DataTable tbl = new DataTable();
			InvariantText.Attach(tbl);
			var columns = GetTableParameterColumnNames("Forms2020", "1099-S_tbl");
			HashSet<string> columnsInTable = new HashSet<string>();
			foreach (string column in columns)
			{
				tbl.Columns.Add(column);
				columnsInTable.Add(column);
			}
			
			foreach (var dataObject in dataItems)
			{
				DataRow row = tbl.NewRow();
				// Every row sets Id, so the table type must have a column named Id, or the
				// assignment throws ArgumentException.
				row["Id"] = dataObject.Id;
				if (columnsInTable.Contains("Date_closing_"))
				{
					row["Date_closing_"] = dataObject.Date_closing_;
				}
				if (columnsInTable.Contains("Gross_proceeds_"))
				{
					row["Gross_proceeds_"] = dataObject.Gross_proceeds_;
				}
				// With encrypt set, the plain column gets an empty string and the cipher text goes
				// to the _enc column. Without it, the value goes to the plain column and _enc gets
				// an empty string. The _enc column must exist in the table type whenever the plain
				// one does, or the assignment throws ArgumentException.
				if (columnsInTable.Contains("FILERS_federal_ID_no_"))
				{
                    if (_encrypt != null)
                    {
                        row["FILERS_federal_ID_no_"] = string.Empty;
                        row["FILERS_federal_ID_no__enc"] = _encrypt(dataObject.FILERS_federal_ID_no_);
                    }
                    else
                    {
                        row["FILERS_federal_ID_no_"] = dataObject.FILERS_federal_ID_no_;
                        row["FILERS_federal_ID_no__enc"] = string.Empty;
                    }
				}
				// Uses the same plain/_enc pairing as the federal ID above. The empty string left
				// in the plain column is what FillObjectFromDataRow tests to choose decryption.
				if (columnsInTable.Contains("TRANSFERORS_TIN_"))
				{
                    if (_encrypt != null)
                    {
                        row["TRANSFERORS_TIN_"] = string.Empty;
                        row["TRANSFERORS_TIN__enc"] = _encrypt(dataObject.TRANSFERORS_TIN_);
                    }
                    else
                    {
                        row["TRANSFERORS_TIN_"] = dataObject.TRANSFERORS_TIN_;
                        row["TRANSFERORS_TIN__enc"] = string.Empty;
                    }
				}
				if (columnsInTable.Contains("TRANSFERORS_Name1_"))
				{
					row["TRANSFERORS_Name1_"] = dataObject.TRANSFERORS_Name1_;
				}
				if (columnsInTable.Contains("TRANSFERORS_Name2_"))
				{
					row["TRANSFERORS_Name2_"] = dataObject.TRANSFERORS_Name2_;
				}
				if (columnsInTable.Contains("transferor_received_property_"))
				{
					row["transferor_received_property_"] = dataObject.transferor_received_property_;
				}
				if (columnsInTable.Contains("transferor_foreign_person_"))
				{
					row["transferor_foreign_person_"] = dataObject.transferor_foreign_person_;
				}
				if (columnsInTable.Contains("Account_number_"))
				{
					row["Account_number_"] = dataObject.Account_number_;
				}
				if (columnsInTable.Contains("Buyers_realestate_tax_"))
				{
					row["Buyers_realestate_tax_"] = dataObject.Buyers_realestate_tax_;
				}
				if (columnsInTable.Contains("Address_legal_description_"))
				{
					row["Address_legal_description_"] = dataObject.Address_legal_description_;
				}
				if (columnsInTable.Contains("FILERS_Name1_"))
				{
					row["FILERS_Name1_"] = dataObject.FILERS_Name1_;
				}
				if (columnsInTable.Contains("FILERS_address1_"))
				{
					row["FILERS_address1_"] = dataObject.FILERS_address1_;
				}
				if (columnsInTable.Contains("FILERS_address2_"))
				{
					row["FILERS_address2_"] = dataObject.FILERS_address2_;
				}
				if (columnsInTable.Contains("FILERS_telephone_number_"))
				{
					row["FILERS_telephone_number_"] = dataObject.FILERS_telephone_number_;
				}
				if (columnsInTable.Contains("TRANSFERORS_Address1_"))
				{
					row["TRANSFERORS_Address1_"] = dataObject.TRANSFERORS_Address1_;
				}
				if (columnsInTable.Contains("TRANSFERORS_Address2_"))
				{
					row["TRANSFERORS_Address2_"] = dataObject.TRANSFERORS_Address2_;
				}
				if (columnsInTable.Contains("FILERS_city_"))
				{
					row["FILERS_city_"] = dataObject.FILERS_city_;
				}
				if (columnsInTable.Contains("FILERS_state_"))
				{
					row["FILERS_state_"] = dataObject.FILERS_state_;
				}
				if (columnsInTable.Contains("FILERS_country_code_"))
				{
					row["FILERS_country_code_"] = dataObject.FILERS_country_code_;
				}
				if (columnsInTable.Contains("FILERS_ZIP_code_"))
				{
					row["FILERS_ZIP_code_"] = dataObject.FILERS_ZIP_code_;
				}
				if (columnsInTable.Contains("TRANSFERORS_state_"))
				{
					row["TRANSFERORS_state_"] = dataObject.TRANSFERORS_state_;
				}
				if (columnsInTable.Contains("TRANSFERORS_city_"))
				{
					row["TRANSFERORS_city_"] = dataObject.TRANSFERORS_city_;
				}
				if (columnsInTable.Contains("TRANSFERORS_country_"))
				{
					row["TRANSFERORS_country_"] = dataObject.TRANSFERORS_country_;
				}
				if (columnsInTable.Contains("TRANSFERORS_ZIP_"))
				{
					row["TRANSFERORS_ZIP_"] = dataObject.TRANSFERORS_ZIP_;
				}
				if (columnsInTable.Contains("TRANSFERORS_phone_"))
				{
					row["TRANSFERORS_phone_"] = dataObject.TRANSFERORS_phone_;
				}
				if (columnsInTable.Contains("TRANSFERORS_email_"))
				{
					row["TRANSFERORS_email_"] = dataObject.TRANSFERORS_email_;
				}
				if (columnsInTable.Contains("VOID_"))
				{
					// A null VOID_ is written as DBNull, so its parameter cell is NULL.
					if (dataObject.VOID_.HasValue) row["VOID_"] = dataObject.VOID_;
					else row["VOID_"] = DBNull.Value;
				}
				if (columnsInTable.Contains("FILERS_email_"))
				{
					row["FILERS_email_"] = dataObject.FILERS_email_;
				}
				if (columnsInTable.Contains("CORRECTED_"))
				{
					row["CORRECTED_"] = dataObject.CORRECTED_;
				}
				// Rows keep the caller's order. An empty batch sends an empty table, and every
				// statement then affects or returns nothing.
				tbl.Rows.Add(row);
			}
			return tbl;
		}

		private string GetInsertSql()
		{
			var columns = GetTableParameterColumnNames("Forms2020", "1099-S_tbl");
			HashSet<string> columnsInTable = new HashSet<string>();
			foreach (string column in columns)
			{
				columnsInTable.Add(column);
			}

			string sql1 = "INSERT INTO [Forms2020].[1099-S] (";
			string sql2 = ") SELECT ";
			// Id is always listed, so neither list is empty when the trailing ", " is trimmed
			// below.
			sql1 += "[Id], ";
			sql2 += "[Id], ";
			if (columnsInTable.Contains("Date_closing_"))
			{
				sql1 += "[Date_closing_], ";
				sql2 += "[Date_closing_], ";
			}
			if (columnsInTable.Contains("Gross_proceeds_"))
			{
				sql1 += "[Gross_proceeds_], ";
				sql2 += "[Gross_proceeds_], ";
			}
			// Each tax-ID column brings its _enc companion, matching the pair
			// GetDataIntoTableValue fills.
			if (columnsInTable.Contains("FILERS_federal_ID_no_"))
			{
				sql1 += "[FILERS_federal_ID_no_], ";
				sql2 += "[FILERS_federal_ID_no_], ";
				sql1 += "[FILERS_federal_ID_no__enc], ";
				sql2 += "[FILERS_federal_ID_no__enc], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_TIN_"))
			{
				sql1 += "[TRANSFERORS_TIN_], ";
				sql2 += "[TRANSFERORS_TIN_], ";
				sql1 += "[TRANSFERORS_TIN__enc], ";
				sql2 += "[TRANSFERORS_TIN__enc], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Name1_"))
			{
				sql1 += "[TRANSFERORS_Name1_], ";
				sql2 += "[TRANSFERORS_Name1_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Name2_"))
			{
				sql1 += "[TRANSFERORS_Name2_], ";
				sql2 += "[TRANSFERORS_Name2_], ";
			}
			if (columnsInTable.Contains("transferor_received_property_"))
			{
				sql1 += "[transferor_received_property_], ";
				sql2 += "[transferor_received_property_], ";
			}
			if (columnsInTable.Contains("transferor_foreign_person_"))
			{
				sql1 += "[transferor_foreign_person_], ";
				sql2 += "[transferor_foreign_person_], ";
			}
			if (columnsInTable.Contains("Account_number_"))
			{
				sql1 += "[Account_number_], ";
				sql2 += "[Account_number_], ";
			}
			if (columnsInTable.Contains("Buyers_realestate_tax_"))
			{
				sql1 += "[Buyers_realestate_tax_], ";
				sql2 += "[Buyers_realestate_tax_], ";
			}
			if (columnsInTable.Contains("Address_legal_description_"))
			{
				sql1 += "[Address_legal_description_], ";
				sql2 += "[Address_legal_description_], ";
			}
			if (columnsInTable.Contains("FILERS_Name1_"))
			{
				sql1 += "[FILERS_Name1_], ";
				sql2 += "[FILERS_Name1_], ";
			}
			if (columnsInTable.Contains("FILERS_address1_"))
			{
				sql1 += "[FILERS_address1_], ";
				sql2 += "[FILERS_address1_], ";
			}
			if (columnsInTable.Contains("FILERS_address2_"))
			{
				sql1 += "[FILERS_address2_], ";
				sql2 += "[FILERS_address2_], ";
			}
			if (columnsInTable.Contains("FILERS_telephone_number_"))
			{
				sql1 += "[FILERS_telephone_number_], ";
				sql2 += "[FILERS_telephone_number_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Address1_"))
			{
				sql1 += "[TRANSFERORS_Address1_], ";
				sql2 += "[TRANSFERORS_Address1_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Address2_"))
			{
				sql1 += "[TRANSFERORS_Address2_], ";
				sql2 += "[TRANSFERORS_Address2_], ";
			}
			if (columnsInTable.Contains("FILERS_city_"))
			{
				sql1 += "[FILERS_city_], ";
				sql2 += "[FILERS_city_], ";
			}
			if (columnsInTable.Contains("FILERS_state_"))
			{
				sql1 += "[FILERS_state_], ";
				sql2 += "[FILERS_state_], ";
			}
			if (columnsInTable.Contains("FILERS_country_code_"))
			{
				sql1 += "[FILERS_country_code_], ";
				sql2 += "[FILERS_country_code_], ";
			}
			if (columnsInTable.Contains("FILERS_ZIP_code_"))
			{
				sql1 += "[FILERS_ZIP_code_], ";
				sql2 += "[FILERS_ZIP_code_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_state_"))
			{
				sql1 += "[TRANSFERORS_state_], ";
				sql2 += "[TRANSFERORS_state_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_city_"))
			{
				sql1 += "[TRANSFERORS_city_], ";
				sql2 += "[TRANSFERORS_city_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_country_"))
			{
				sql1 += "[TRANSFERORS_country_], ";
				sql2 += "[TRANSFERORS_country_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_ZIP_"))
			{
				sql1 += "[TRANSFERORS_ZIP_], ";
				sql2 += "[TRANSFERORS_ZIP_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_phone_"))
			{
				sql1 += "[TRANSFERORS_phone_], ";
				sql2 += "[TRANSFERORS_phone_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_email_"))
			{
				sql1 += "[TRANSFERORS_email_], ";
				sql2 += "[TRANSFERORS_email_], ";
			}
			if (columnsInTable.Contains("VOID_"))
			{
				sql1 += "[VOID_], ";
				sql2 += "[VOID_], ";
			}
			if (columnsInTable.Contains("FILERS_email_"))
			{
				sql1 += "[FILERS_email_], ";
				sql2 += "[FILERS_email_], ";
			}
			if (columnsInTable.Contains("CORRECTED_"))
			{
				sql1 += "[CORRECTED_], ";
				sql2 += "[CORRECTED_], ";
			}
			// Drops the final ", " from each list before joining them.
			sql1 = sql1.Substring(0, sql1.Length - 2);
			sql2 = sql2.Substring(0, sql2.Length - 2);
			string sql = sql1 + sql2 + " FROM @rows";
			return sql;
		}

		private string GetUpdateSql()
		{
			var columns = GetTableParameterColumnNames("Forms2020", "1099-S_tbl");
			HashSet<string> columnsInTable = new HashSet<string>();
			foreach (string column in columns)
			{
				columnsInTable.Add(column);
			}

			string sql1 = "UPDATE a SET ";
			string sql2 = " FROM [Forms2020].[1099-S] a INNER JOIN @rows b ";
			string sql3 = "ON a.[Id] = b.Id";
			if (columnsInTable.Contains("Date_closing_"))
			{
				sql1 += "a.[Date_closing_] = b.[Date_closing_], ";
			}
			if (columnsInTable.Contains("Gross_proceeds_"))
			{
				sql1 += "a.[Gross_proceeds_] = b.[Gross_proceeds_], ";
			}
			// Updates the plain and _enc columns together, so a switch between encrypted and plain
			// storage overwrites both.
			if (columnsInTable.Contains("FILERS_federal_ID_no_"))
			{
				sql1 += "a.[FILERS_federal_ID_no_] = b.[FILERS_federal_ID_no_], ";
				sql1 += "a.[FILERS_federal_ID_no__enc] = b.[FILERS_federal_ID_no__enc], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_TIN_"))
			{
				sql1 += "a.[TRANSFERORS_TIN_] = b.[TRANSFERORS_TIN_], ";
				sql1 += "a.[TRANSFERORS_TIN__enc] = b.[TRANSFERORS_TIN__enc], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Name1_"))
			{
				sql1 += "a.[TRANSFERORS_Name1_] = b.[TRANSFERORS_Name1_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Name2_"))
			{
				sql1 += "a.[TRANSFERORS_Name2_] = b.[TRANSFERORS_Name2_], ";
			}
			if (columnsInTable.Contains("transferor_received_property_"))
			{
				sql1 += "a.[transferor_received_property_] = b.[transferor_received_property_], ";
			}
			if (columnsInTable.Contains("transferor_foreign_person_"))
			{
				sql1 += "a.[transferor_foreign_person_] = b.[transferor_foreign_person_], ";
			}
			if (columnsInTable.Contains("Account_number_"))
			{
				sql1 += "a.[Account_number_] = b.[Account_number_], ";
			}
			if (columnsInTable.Contains("Buyers_realestate_tax_"))
			{
				sql1 += "a.[Buyers_realestate_tax_] = b.[Buyers_realestate_tax_], ";
			}
			if (columnsInTable.Contains("Address_legal_description_"))
			{
				sql1 += "a.[Address_legal_description_] = b.[Address_legal_description_], ";
			}
			if (columnsInTable.Contains("FILERS_Name1_"))
			{
				sql1 += "a.[FILERS_Name1_] = b.[FILERS_Name1_], ";
			}
			if (columnsInTable.Contains("FILERS_address1_"))
			{
				sql1 += "a.[FILERS_address1_] = b.[FILERS_address1_], ";
			}
			if (columnsInTable.Contains("FILERS_address2_"))
			{
				sql1 += "a.[FILERS_address2_] = b.[FILERS_address2_], ";
			}
			if (columnsInTable.Contains("FILERS_telephone_number_"))
			{
				sql1 += "a.[FILERS_telephone_number_] = b.[FILERS_telephone_number_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Address1_"))
			{
				sql1 += "a.[TRANSFERORS_Address1_] = b.[TRANSFERORS_Address1_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Address2_"))
			{
				sql1 += "a.[TRANSFERORS_Address2_] = b.[TRANSFERORS_Address2_], ";
			}
			if (columnsInTable.Contains("FILERS_city_"))
			{
				sql1 += "a.[FILERS_city_] = b.[FILERS_city_], ";
			}
			if (columnsInTable.Contains("FILERS_state_"))
			{
				sql1 += "a.[FILERS_state_] = b.[FILERS_state_], ";
			}
			if (columnsInTable.Contains("FILERS_country_code_"))
			{
				sql1 += "a.[FILERS_country_code_] = b.[FILERS_country_code_], ";
			}
			if (columnsInTable.Contains("FILERS_ZIP_code_"))
			{
				sql1 += "a.[FILERS_ZIP_code_] = b.[FILERS_ZIP_code_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_state_"))
			{
				sql1 += "a.[TRANSFERORS_state_] = b.[TRANSFERORS_state_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_city_"))
			{
				sql1 += "a.[TRANSFERORS_city_] = b.[TRANSFERORS_city_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_country_"))
			{
				sql1 += "a.[TRANSFERORS_country_] = b.[TRANSFERORS_country_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_ZIP_"))
			{
				sql1 += "a.[TRANSFERORS_ZIP_] = b.[TRANSFERORS_ZIP_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_phone_"))
			{
				sql1 += "a.[TRANSFERORS_phone_] = b.[TRANSFERORS_phone_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_email_"))
			{
				sql1 += "a.[TRANSFERORS_email_] = b.[TRANSFERORS_email_], ";
			}
			if (columnsInTable.Contains("VOID_"))
			{
				sql1 += "a.[VOID_] = b.[VOID_], ";
			}
			if (columnsInTable.Contains("FILERS_email_"))
			{
				sql1 += "a.[FILERS_email_] = b.[FILERS_email_], ";
			}
			if (columnsInTable.Contains("CORRECTED_"))
			{
				sql1 += "a.[CORRECTED_] = b.[CORRECTED_], ";
			}
			// Drops the final ", " from the SET list before adding the FROM and ON clauses.
			sql1 = sql1.Substring(0, sql1.Length - 2);
			string sql = sql1 + sql2 + sql3;
			return sql;
		}

		private string GetSelectSql()
		{
			var columns = GetTableParameterColumnNames("Forms2020", "1099-S_tbl");
			HashSet<string> columnsInTable = new HashSet<string>();
			foreach (string column in columns)
			{
				columnsInTable.Add(column);
			}

			// Starting with Id keeps at least one item before the trim and gives
			// FindDataObjectUsingDataRow its key.
			string sql1 = "SELECT a.[Id], ";
			string sql2 = " FROM [Forms2020].[1099-S] a INNER JOIN @rows b ";
			string sql3 = "ON a.[Id] = b.Id";
			if (columnsInTable.Contains("Date_closing_"))
			{
				sql1 += "a.[Date_closing_], ";
			}
			if (columnsInTable.Contains("Gross_proceeds_"))
			{
				sql1 += "a.[Gross_proceeds_], ";
			}
			if (columnsInTable.Contains("FILERS_federal_ID_no_"))
			{
				sql1 += "a.[FILERS_federal_ID_no_], ";
				sql1 += "a.[FILERS_federal_ID_no__enc], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_TIN_"))
			{
				sql1 += "a.[TRANSFERORS_TIN_], ";
				sql1 += "a.[TRANSFERORS_TIN__enc], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Name1_"))
			{
				sql1 += "a.[TRANSFERORS_Name1_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Name2_"))
			{
				sql1 += "a.[TRANSFERORS_Name2_], ";
			}
			if (columnsInTable.Contains("transferor_received_property_"))
			{
				sql1 += "a.[transferor_received_property_], ";
			}
			if (columnsInTable.Contains("transferor_foreign_person_"))
			{
				sql1 += "a.[transferor_foreign_person_], ";
			}
			if (columnsInTable.Contains("Account_number_"))
			{
				sql1 += "a.[Account_number_], ";
			}
			if (columnsInTable.Contains("Buyers_realestate_tax_"))
			{
				sql1 += "a.[Buyers_realestate_tax_], ";
			}
			if (columnsInTable.Contains("Address_legal_description_"))
			{
				sql1 += "a.[Address_legal_description_], ";
			}
			if (columnsInTable.Contains("FILERS_Name1_"))
			{
				sql1 += "a.[FILERS_Name1_], ";
			}
			if (columnsInTable.Contains("FILERS_address1_"))
			{
				sql1 += "a.[FILERS_address1_], ";
			}
			if (columnsInTable.Contains("FILERS_address2_"))
			{
				sql1 += "a.[FILERS_address2_], ";
			}
			if (columnsInTable.Contains("FILERS_telephone_number_"))
			{
				sql1 += "a.[FILERS_telephone_number_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Address1_"))
			{
				sql1 += "a.[TRANSFERORS_Address1_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_Address2_"))
			{
				sql1 += "a.[TRANSFERORS_Address2_], ";
			}
			if (columnsInTable.Contains("FILERS_city_"))
			{
				sql1 += "a.[FILERS_city_], ";
			}
			if (columnsInTable.Contains("FILERS_state_"))
			{
				sql1 += "a.[FILERS_state_], ";
			}
			if (columnsInTable.Contains("FILERS_country_code_"))
			{
				sql1 += "a.[FILERS_country_code_], ";
			}
			if (columnsInTable.Contains("FILERS_ZIP_code_"))
			{
				sql1 += "a.[FILERS_ZIP_code_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_state_"))
			{
				sql1 += "a.[TRANSFERORS_state_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_city_"))
			{
				sql1 += "a.[TRANSFERORS_city_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_country_"))
			{
				sql1 += "a.[TRANSFERORS_country_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_ZIP_"))
			{
				sql1 += "a.[TRANSFERORS_ZIP_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_phone_"))
			{
				sql1 += "a.[TRANSFERORS_phone_], ";
			}
			if (columnsInTable.Contains("TRANSFERORS_email_"))
			{
				sql1 += "a.[TRANSFERORS_email_], ";
			}
			if (columnsInTable.Contains("VOID_"))
			{
				sql1 += "a.[VOID_], ";
			}
			if (columnsInTable.Contains("FILERS_email_"))
			{
				sql1 += "a.[FILERS_email_], ";
			}
			if (columnsInTable.Contains("CORRECTED_"))
			{
				sql1 += "a.[CORRECTED_], ";
			}
			sql1 = sql1.Substring(0, sql1.Length - 2);
			string sql = sql1 + sql2 + sql3;
			return sql;
		}

		/// <summary>
		/// Needs no column list, because only Id is used in the join.
		/// </summary>
		private string GetDeleteSql()
		{
			string sql1 = "DELETE a ";
			string sql2 = "FROM [Forms2020].[1099-S] a INNER JOIN @rows b ";
			string sql3 = "ON a.[Id] = b.Id";
			string sql = sql1 + sql2 + sql3;
			return sql;
		}

		/// <summary>
		/// Reads the table type's column names from the catalog views, ordered by column_id, which
		/// is the position order the table-valued parameter needs. Once a non-empty list is cached,
		/// it is returned for every call whatever schema and type names are passed. A query that
		/// finds no columns leaves the cache empty, so it runs again next time.
		/// </summary>
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// Returns the cached list itself, not a copy, so a change made by any caller would be
			// seen by all later calls.
			if (_tableColumnNames.Count > 0) return _tableColumnNames;

			if (_connection.State == System.Data.ConnectionState.Closed) _connection.Open();

			List<string> tableColumnNames = new List<string>();
			string sql =
				@"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";
			using (var cmd = new SqlCommand())
			{
				// Enlisting matters here too, since this query can run first inside a caller's
				// transaction.
				if (_transaction != null) cmd.Transaction = _transaction;
				cmd.Connection = _connection;
				cmd.CommandType = System.Data.CommandType.Text;
				cmd.CommandText = sql;
				// The names are bound as parameters rather than spliced into the SQL text.
				cmd.Parameters.AddWithValue("tableTypeName", tableTypeName);
				cmd.Parameters.AddWithValue("schemaName", schemaName);
				using (SqlDataAdapter da = new SqlDataAdapter(cmd))
				{
					DataSet ds = new DataSet();
					da.Fill(ds);
					DataTable dataTable = ds.Tables[0];
					foreach (DataRow row in dataTable.Rows)
					{
						tableColumnNames.Add(row["ColumnName"].ToString());
					}
				}
			}
			// The cache is stored only after the query has fully succeeded, so a failure leaves it
			// empty for the next attempt.
			_tableColumnNames = tableColumnNames;
			return tableColumnNames;
		}
  	}
}
