/*
 * Moves I_1098_T objects to and from the [Forms2020].[1098-T] table in batches. Each batch is
 * packed into a DataTable, sent as the table-valued parameter @rows, and joined to the table on
 * Id. Every SQL text and every DataTable takes its columns from the Forms2020.1098-T_tbl table
 * type, which is read from the SQL Server catalog views on first use and cached in a static list.
 * A column left out of that type is skipped on read and write alike. Select copies result rows
 * back onto the caller's objects through an Id-keyed dictionary, while Insert, Update and Delete
 * only execute. SetConnection must come first, and SetEncryptionMethods, if used, should come
 * before any data call so the paired plain and _enc columns go through the supplied functions.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using FireFormInterfaces;
using FireFormData;
using FireFormInterfaces.Forms2020;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// An instance keeps state between calls: a borrowed connection and transaction, optional
    /// encryption functions, and an Id lookup that Select, Update and Delete rebuild on every call.
    /// </summary>
    [FormType("1098-T")]
    [FormYear(2020)]
    [DataOperations]
    public class _1098_T_DatabaseOperations : IDatabaseOperations
    {
        private delegate void SetSqlParameters(SqlParameterCollection parameters, I_1098_T data);

        /// <summary>
        /// Maps Id to the caller's own object, so Select can write result rows back into the
        /// objects that were passed in. FillDictionary rebuilds it on each Select, Update and
        /// Delete, and Insert leaves it as it was.
        /// </summary>
        private Dictionary<long, I_1098_T> _IdDataObjectDict = new Dictionary<long, I_1098_T>();
        private Dictionary<Guid, I_1098_T> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1098_T>();

		/// <summary>
		/// These are taken from the IDatabaseConnection and not owned here. Methods open the
		/// connection when it is Closed but never close or dispose it. Every command is enlisted in
		/// the transaction when one was supplied.
		/// </summary>
		private SqlConnection _connection = null;
		private SqlTransaction _transaction = null;

		/// <summary>
		/// Optional string transforms for the employer ID and student TIN fields. When they are
		/// null, those values are written to and read from the plain columns, and the _enc columns
		/// are written as empty strings.
		/// </summary>
		private Func<string, string> _encrypt = null;
		private Func<string, string> _decrypt = null;

		/// <summary>
		/// The two functions act independently: encrypt is used by GetDataIntoTableValue and
		/// decrypt by FillObjectFromDataRow. With only encrypt set, a write stores an empty plain
		/// column and an encrypted _enc column. A later Select without decrypt then returns that
		/// empty string.
		/// </summary>
		public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
		{
			_encrypt = encrypt;
			_decrypt = decrypt;
		}

		/// <summary>
		/// Only the references are copied. CheckConnection tests just the connection, so a null
		/// Transaction simply means commands run outside any transaction.
		/// </summary>
		public void SetConnection(IDatabaseConnection connection)
		{
			_connection = connection.Connection;
			_transaction = connection.Transaction;
		}

		/// <summary>
		/// Refreshes the given objects from the table. The SQL is built first, which also loads the
		/// column cache; then the Id dictionary is filled; then ExecuteData overwrites each
		/// matching object's properties. Objects whose Id has no table row are left unchanged,
		/// because the join drops them.
		/// </summary>
		public DatabaseOperationResult Select(List<object> dataItems)
        {
			CheckConnection();
			string sql = GetSelectSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteData(ChangeListType(dataItems), sql);
        }

		/// <summary>
		/// Inserts one table row per I_1098_T item, taking Id from the item itself. Nothing is read
		/// back, so no dictionary is filled.
		/// </summary>
		public DatabaseOperationResult Insert(List<object> dataItems)
        {
			CheckConnection();
			string sql = GetInsertSql();
			return ExecuteSql(ChangeListType(dataItems), sql);
        }

		/// <summary>
		/// Overwrites every table-type column of each row whose Id matches an item, and the join
		/// ignores items with no matching row. Two items with the same Id make FillDictionary throw
		/// before any SQL runs.
		/// </summary>
		public DatabaseOperationResult Update(List<object> dataItems)
        {
			CheckConnection();
			string sql = GetUpdateSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
        }

		/// <summary>
		/// Deletes the table rows whose Id matches an item. Only Id decides the match, yet the full
		/// DataTable is still built from every column of the type.
		/// </summary>
		public DatabaseOperationResult Delete(List<object> dataItems)
        {
			CheckConnection();
			string sql = GetDeleteSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
        }

        private List<I_1098_T> ChangeListType(List<object> objects)
        {
            Type t = typeof(I_1098_T);
            var newList = objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1098_T)q).ToList();
            return newList;
        }

        /// <summary>
        /// Applies the same filter as ChangeListType but keeps the items typed as object. This lets
        /// callers pick out, from a mixed list, the items this class can handle.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1098_T);
            var newList = objects.Where(q => t.IsAssignableFrom(q.GetType())).ToList();
            return newList;
        }

		/// <summary>
		/// Static, so every instance shares one cached column list. Once it is non-empty, it is
		/// returned whatever schema and type names GetTableParameterColumnNames receives.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();

        /// <summary>
        /// Checks only that SetConnection stored a connection, not its state, because the execute
        /// methods open a Closed connection themselves.
        /// </summary>
        private void CheckConnection()
        {
			if (_connection == null)
				throw new Exception("SetConnection must be called before other methods");
        }

        private void ClearDictionaries()
        {
			_IdDataObjectDict.Clear();
        }

        /// <summary>
        /// Replaces the dictionary with a fresh one keyed by Id. ToDictionary throws
        /// ArgumentException when two items share an Id. This runs outside the try blocks of the
        /// execute methods, so that exception reaches the caller rather than a failed result.
        /// </summary>
        private void FillDictionary(List<I_1098_T> dataItems)
        {
            ClearDictionaries();
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }

		private DatabaseOperationResult ExecuteData(List<I_1098_T> dataItems, string sql)
		{
            // Only a Closed connection is opened; a connection in any other state is used as it
            // is.
            if(_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }

			using (var connection = new SqlCommand())
			{
				// SqlClient rejects a command on a connection with a pending local transaction
				// unless the command is enlisted in it, so the stored transaction is attached
				// whenever present.
				if (_transaction != null)
					connection.Transaction = _transaction;
				connection.Connection = _connection;
				connection.CommandType = CommandType.Text;
				connection.CommandText = sql;
				DataTable table = GetDataIntoTableValue(dataItems);
				// The TypeName must name the same table type whose columns built the DataTable.
				// Table-valued parameter columns are matched by position, and the DataTable
				// columns were added in column_id order.
				SqlParameter prm = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = table,
                    TypeName = "Forms2020.1098-T_tbl"
				};
				connection.Parameters.Add(prm);

				try
				{
					using (SqlDataAdapter da = new SqlDataAdapter(connection))
					{
						DataSet ds = new DataSet();
						// Only the first result table is read; the query from GetSelectSql returns
						// a single result set.
						da.Fill(ds);
						var dt = ds.Tables[0];
						foreach (DataRow row in dt.Rows)
						{
							I_1098_T dataObject = FindDataObjectUsingDataRow(row);
							// The query inner-joins on the Ids in @rows, so every returned Id is
							// expected to be in the dictionary. A miss throws, and the catch below
							// turns it into a failed result, while the rows before it have already
							// been copied into their objects.
							if (dataObject == null)
								throw new Exception("Value not found when mapping results");
							FillObjectFromDataRow(row, dataObject);
						}
					}
					DatabaseOperationResult result = new DatabaseOperationResult(true, null, "");
					return result;
				}
				catch (Exception ex)
				{
					DatabaseOperationResult result = new DatabaseOperationResult(false, ex, sql);
					return result;
				}
			}
		}

		/// <summary>
		/// Finds the caller's object by the row's Id. The cast unboxes the value, so Id must come
		/// back as bigint; an int or DBNull throws InvalidCastException.
		/// </summary>
		private I_1098_T FindDataObjectUsingDataRow(DataRow row)
        {
			long key = (long)row["Id"];
            if(_IdDataObjectDict.ContainsKey(key))
            {
                return _IdDataObjectDict[key];
            }
			return null;
		}
			
		/// <summary>
		/// Copies each column declared by the table type from the result row into the object, so a
		/// property whose column is absent from the type keeps its previous value. Nullable
		/// Field&lt;T&gt; reads turn DBNull into null.
		/// </summary>
		private void FillObjectFromDataRow(DataRow row, I_1098_T dataObject)
		{
			// Uses the same cached column list as GetSelectSql, so every name tested here is a
			// column of the result set.
			List<string> cols = GetTableParameterColumnNames("Forms2020", "1098-T_tbl");
			HashSet<string> q = new HashSet<string>();
			foreach (string col in cols)
			{
				q.Add(col);
			}
			
			// Id is written unconditionally, matching the a.[Id] that GetSelectSql always puts in
			// the select list.
			dataObject.Id = (long)row["Id"];

			// The plain column wins when it holds non-whitespace text; otherwise the _enc column
			// is decrypted. For example, a row written while encrypt was set has "" in the plain
			// column and the cipher text in _enc, so the property gets decrypt(cipher text). With
			// no decrypt function, the plain column is used even when blank.
			if (q.Contains("FILERS_employer_ID_no_"))
			{
				if (_decrypt != null)
				{
					if (!String.IsNullOrWhiteSpace(row.Field<string>("FILERS_employer_ID_no_")))
					{
						dataObject.FILERS_employer_ID_no_ = row.Field<string>("FILERS_employer_ID_no_");
					}
					else
					{
						dataObject.FILERS_employer_ID_no_ = _decrypt(row.Field<string>("FILERS_employer_ID_no__enc"));
					}
				}
				else
				{
					dataObject.FILERS_employer_ID_no_ = row.Field<string>("FILERS_employer_ID_no_");
				}
			}

			if (q.Contains("FILERS_Name1_"))
				dataObject.FILERS_Name1_ = row.Field<string>("FILERS_Name1_");

			if (q.Contains("FILERS_address_1_"))
				dataObject.FILERS_address_1_ = row.Field<string>("FILERS_address_1_");

			if (q.Contains("FILERS_address_2_"))
				dataObject.FILERS_address_2_ = row.Field<string>("FILERS_address_2_");

			if (q.Contains("FILERS_city_"))
				dataObject.FILERS_city_ = row.Field<string>("FILERS_city_");

			if (q.Contains("FILERS_state_"))
				dataObject.FILERS_state_ = row.Field<string>("FILERS_state_");

			if (q.Contains("FILERS_country_"))
				dataObject.FILERS_country_ = row.Field<string>("FILERS_country_");

			if (q.Contains("FILERS_ZIP_code_"))
				dataObject.FILERS_ZIP_code_ = row.Field<string>("FILERS_ZIP_code_");

			if (q.Contains("FILERS_telephone_number_"))
				dataObject.FILERS_telephone_number_ = row.Field<string>("FILERS_telephone_number_");

			if (q.Contains("FILERS_email_"))
				dataObject.FILERS_email_ = row.Field<string>("FILERS_email_");

			// Follows the same plain-first, then decrypt rule as the employer ID above.
			if (q.Contains("STUDENTS_TIN_"))
			{
				if (_decrypt != null)
				{
					if (!String.IsNullOrWhiteSpace(row.Field<string>("STUDENTS_TIN_")))
					{
						dataObject.STUDENTS_TIN_ = row.Field<string>("STUDENTS_TIN_");
					}
					else
					{
						dataObject.STUDENTS_TIN_ = _decrypt(row.Field<string>("STUDENTS_TIN__enc"));
					}
				}
				else
				{
					dataObject.STUDENTS_TIN_ = row.Field<string>("STUDENTS_TIN_");
				}
			}

			// Flags are read as bool?, so a NULL in the table sets the property to null instead of
			// throwing.
			if (q.Contains("TIN_verification_"))
				dataObject.TIN_verification_ = row.Field<bool?>("TIN_verification_");

			if (q.Contains("STUDENTS_Name1_"))
				dataObject.STUDENTS_Name1_ = row.Field<string>("STUDENTS_Name1_");

			if (q.Contains("STUDENTS_Name2_"))
				dataObject.STUDENTS_Name2_ = row.Field<string>("STUDENTS_Name2_");

			if (q.Contains("STUDENTS_address_1_"))
				dataObject.STUDENTS_address_1_ = row.Field<string>("STUDENTS_address_1_");

			if (q.Contains("STUDENTS_address_2_"))
				dataObject.STUDENTS_address_2_ = row.Field<string>("STUDENTS_address_2_");

			if (q.Contains("STUDENTS_city_"))
				dataObject.STUDENTS_city_ = row.Field<string>("STUDENTS_city_");

			if (q.Contains("STUDENTS_state_"))
				dataObject.STUDENTS_state_ = row.Field<string>("STUDENTS_state_");

			if (q.Contains("STUDENTS_country_"))
				dataObject.STUDENTS_country_ = row.Field<string>("STUDENTS_country_");

			if (q.Contains("STUDENTS_ZIP_"))
				dataObject.STUDENTS_ZIP_ = row.Field<string>("STUDENTS_ZIP_");

			if (q.Contains("Recipient_email_"))
				dataObject.Recipient_email_ = row.Field<string>("Recipient_email_");

			if (q.Contains("Recipient_phone_"))
				dataObject.Recipient_phone_ = row.Field<string>("Recipient_phone_");

			// Amounts are read as decimal?, so these columns must come back as a decimal SQL type;
			// any other type makes Field<decimal?> throw InvalidCastException, which ExecuteData
			// reports as a failed result.
			if (q.Contains("Payments_received_"))
				dataObject.Payments_received_ = row.Field<decimal?>("Payments_received_");

			if (q.Contains("Adjustments_prior_year_"))
				dataObject.Adjustments_prior_year_ = row.Field<decimal?>("Adjustments_prior_year_");

			if (q.Contains("Scholarships_grants_"))
				dataObject.Scholarships_grants_ = row.Field<decimal?>("Scholarships_grants_");

			if (q.Contains("Adjustments_scholarships_"))
				dataObject.Adjustments_scholarships_ = row.Field<decimal?>("Adjustments_scholarships_");

			if (q.Contains("includes_amounts_"))
				dataObject.includes_amounts_ = row.Field<bool?>("includes_amounts_");

			if (q.Contains("half_time_student_"))
				dataObject.half_time_student_ = row.Field<bool?>("half_time_student_");

			if (q.Contains("graduate_student_"))
				dataObject.graduate_student_ = row.Field<bool?>("graduate_student_");

			if (q.Contains("contract_reimb_refund_"))
				dataObject.contract_reimb_refund_ = row.Field<decimal?>("contract_reimb_refund_");

			if (q.Contains("Service_Provider_Acct_No_"))
				dataObject.Service_Provider_Acct_No_ = row.Field<string>("Service_Provider_Acct_No_");

			if (q.Contains("CORRECTED_"))
				dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");

			if (q.Contains("VOID_"))
				dataObject.VOID_ = row.Field<bool?>("VOID_");

        }

		private DatabaseOperationResult ExecuteSql(List<I_1098_T> dataItems, string sql)
		{
            if(_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }

			using (var connection = new SqlCommand())
			{
				if (_transaction != null)
					connection.Transaction = _transaction;
				connection.Connection = _connection;
				connection.CommandType = CommandType.Text;
				connection.CommandText = sql;
				DataTable table = GetDataIntoTableValue(dataItems);
				SqlParameter prm = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = table,
                    TypeName = "Forms2020.1098-T_tbl"
				};
				connection.Parameters.Add(prm);

				try
				{
					connection.ExecuteNonQuery();
					DatabaseOperationResult result = new DatabaseOperationResult(true, null, "");
					return result;
				}
				catch (Exception ex)
				{
					// The generated SQL text travels back with the exception; the @rows values do
					// not.
					DatabaseOperationResult result = new DatabaseOperationResult(false, ex, sql);
					return result;
				}
			}
		}

		private DataTable GetDataIntoTableValue(List<I_1098_T> dataItems)
        {
            DataTable table = new DataTable();
            InvariantText.Attach(table);
			List<string> cols = GetTableParameterColumnNames("Forms2020", "1098-T_tbl");
			HashSet<string> q = new HashSet<string>();
			foreach (string col in cols)
			{
				// Columns are added without a data type, which makes each one a string column, so
				// every value assigned below is stored as text.
				table.Columns.Add(col);
				q.Add(col);
			}

			foreach (I_1098_T dataItem in dataItems)
			{
				DataRow row = table.NewRow();
				// Id is set unconditionally, so the table type must contain an Id column;
				// otherwise the DataRow indexer throws ArgumentException.
				row["Id"] = dataItem.Id;

				if (q.Contains("CORRECTED_"))
					row["CORRECTED_"] = dataItem.CORRECTED_;

				if (q.Contains("FILERS_address_2_"))
					row["FILERS_address_2_"] = dataItem.FILERS_address_2_;

				if (q.Contains("FILERS_ZIP_code_"))
					row["FILERS_ZIP_code_"] = dataItem.FILERS_ZIP_code_;

				if (q.Contains("FILERS_telephone_number_"))
					row["FILERS_telephone_number_"] = dataItem.FILERS_telephone_number_;

				// If the type has STUDENTS_TIN_, it must also have STUDENTS_TIN__enc, because both
				// are written. With encrypt set, the plain column gets an empty string and _enc
				// gets the transformed value; without it, the plain column gets the value and _enc
				// gets an empty string.
				if (q.Contains("STUDENTS_TIN_"))
                {
					if (_encrypt != null)
                    {
                        row["STUDENTS_TIN_"] = string.Empty;
                        row["STUDENTS_TIN__enc"] = _encrypt(dataItem.STUDENTS_TIN_);
                    }
                    else
                    {
                        row["STUDENTS_TIN_"] = dataItem.STUDENTS_TIN_;
                        row["STUDENTS_TIN__enc"] = string.Empty;
                    }
                }

				if (q.Contains("STUDENTS_Name1_"))
					row["STUDENTS_Name1_"] = dataItem.STUDENTS_Name1_;

				if (q.Contains("STUDENTS_Name2_"))
					row["STUDENTS_Name2_"] = dataItem.STUDENTS_Name2_;

				if (q.Contains("FILERS_city_"))
					row["FILERS_city_"] = dataItem.FILERS_city_;

				if (q.Contains("FILERS_address_1_"))
					row["FILERS_address_1_"] = dataItem.FILERS_address_1_;

				if (q.Contains("STUDENTS_address_1_"))
					row["STUDENTS_address_1_"] = dataItem.STUDENTS_address_1_;

				if (q.Contains("STUDENTS_address_2_"))
					row["STUDENTS_address_2_"] = dataItem.STUDENTS_address_2_;

				if (q.Contains("STUDENTS_city_"))
					row["STUDENTS_city_"] = dataItem.STUDENTS_city_;

				if (q.Contains("STUDENTS_state_"))
					row["STUDENTS_state_"] = dataItem.STUDENTS_state_;

				if (q.Contains("STUDENTS_country_"))
					row["STUDENTS_country_"] = dataItem.STUDENTS_country_;

				if (q.Contains("STUDENTS_ZIP_"))
					row["STUDENTS_ZIP_"] = dataItem.STUDENTS_ZIP_;

				if (q.Contains("VOID_"))
				{
                    if(dataItem.VOID_.HasValue)
                        row["VOID_"] = dataItem.VOID_;
                    else
					    row["VOID_"] = DBNull.Value;
                }

				// This if has no braces, so its body is exactly the if/else below; a statement
				// added after that if/else would run unconditionally. The plain/_enc pair follows
				// the same rule as STUDENTS_TIN_ above.
				if (q.Contains("FILERS_employer_ID_no_"))
					if (_encrypt != null)
                    {
                        row["FILERS_employer_ID_no_"] = string.Empty;
                        row["FILERS_employer_ID_no__enc"] = _encrypt(dataItem.FILERS_employer_ID_no_);
                    }
                    else
                    {
                        row["FILERS_employer_ID_no_"] = dataItem.FILERS_employer_ID_no_;
                        row["FILERS_employer_ID_no__enc"] = string.Empty;
                    }

				if (q.Contains("Service_Provider_Acct_No_"))
					row["Service_Provider_Acct_No_"] = dataItem.Service_Provider_Acct_No_;

				if (q.Contains("Payments_received_"))
					row["Payments_received_"] = dataItem.Payments_received_;

				if (q.Contains("Adjustments_prior_year_"))
					row["Adjustments_prior_year_"] = dataItem.Adjustments_prior_year_;

				if (q.Contains("Adjustments_scholarships_"))
					row["Adjustments_scholarships_"] = dataItem.Adjustments_scholarships_;

				if (q.Contains("includes_amounts_"))
					row["includes_amounts_"] = dataItem.includes_amounts_;

				if (q.Contains("graduate_student_"))
					row["graduate_student_"] = dataItem.graduate_student_;

				if (q.Contains("Scholarships_grants_"))
					row["Scholarships_grants_"] = dataItem.Scholarships_grants_;

				if (q.Contains("contract_reimb_refund_"))
					row["contract_reimb_refund_"] = dataItem.contract_reimb_refund_;

				if (q.Contains("FILERS_Name1_"))
					row["FILERS_Name1_"] = dataItem.FILERS_Name1_;

				if (q.Contains("half_time_student_"))
					row["half_time_student_"] = dataItem.half_time_student_;

				if (q.Contains("TIN_verification_"))
					row["TIN_verification_"] = dataItem.TIN_verification_;

				if (q.Contains("Recipient_email_"))
					row["Recipient_email_"] = dataItem.Recipient_email_;

				if (q.Contains("Recipient_phone_"))
					row["Recipient_phone_"] = dataItem.Recipient_phone_;

				if (q.Contains("FILERS_email_"))
					row["FILERS_email_"] = dataItem.FILERS_email_;

				if (q.Contains("FILERS_state_"))
					row["FILERS_state_"] = dataItem.FILERS_state_;

				if (q.Contains("FILERS_country_"))
					row["FILERS_country_"] = dataItem.FILERS_country_;

				table.Rows.Add(row);
			}
            return table;
        }

		private string GetInsertSql()
        {
			List<string> cols = GetTableParameterColumnNames("Forms2020", "1098-T_tbl");
			HashSet<string> q = new HashSet<string>();
			foreach (string col in cols)
			{
				q.Add(col);
			}
			
			string insertCols = "INSERT INTO [Forms2020].[1098-T] (";
			string selectCols = ") SELECT ";
			insertCols += "[Id], ";
			selectCols += "[Id], ";

			if (q.Contains("CORRECTED_"))
			{
				insertCols += "[CORRECTED_], ";
				selectCols += "[CORRECTED_], ";
			}

			if (q.Contains("FILERS_address_2_"))
			{
				insertCols += "[FILERS_address_2_], ";
				selectCols += "[FILERS_address_2_], ";
			}

			if (q.Contains("FILERS_ZIP_code_"))
			{
				insertCols += "[FILERS_ZIP_code_], ";
				selectCols += "[FILERS_ZIP_code_], ";
			}

			if (q.Contains("FILERS_telephone_number_"))
			{
				insertCols += "[FILERS_telephone_number_], ";
				selectCols += "[FILERS_telephone_number_], ";
			}

			// Each encrypted field adds its _enc companion right after the plain column. This is
			// why GetDataIntoTableValue fills both columns of the pair.
			if (q.Contains("STUDENTS_TIN_"))
			{
				insertCols += "[STUDENTS_TIN_], ";
				selectCols += "[STUDENTS_TIN_], ";
				insertCols += "[STUDENTS_TIN__enc], ";
				selectCols += "[STUDENTS_TIN__enc], ";
			}

			if (q.Contains("STUDENTS_Name1_"))
			{
				insertCols += "[STUDENTS_Name1_], ";
				selectCols += "[STUDENTS_Name1_], ";
			}

			if (q.Contains("STUDENTS_Name2_"))
			{
				insertCols += "[STUDENTS_Name2_], ";
				selectCols += "[STUDENTS_Name2_], ";
			}

			if (q.Contains("FILERS_city_"))
			{
				insertCols += "[FILERS_city_], ";
				selectCols += "[FILERS_city_], ";
			}

			if (q.Contains("FILERS_address_1_"))
			{
				insertCols += "[FILERS_address_1_], ";
				selectCols += "[FILERS_address_1_], ";
			}

			if (q.Contains("STUDENTS_address_1_"))
			{
				insertCols += "[STUDENTS_address_1_], ";
				selectCols += "[STUDENTS_address_1_], ";
			}

			if (q.Contains("STUDENTS_address_2_"))
			{
				insertCols += "[STUDENTS_address_2_], ";
				selectCols += "[STUDENTS_address_2_], ";
			}

			if (q.Contains("STUDENTS_city_"))
			{
				insertCols += "[STUDENTS_city_], ";
				selectCols += "[STUDENTS_city_], ";
			}

			if (q.Contains("STUDENTS_state_"))
			{
				insertCols += "[STUDENTS_state_], ";
				selectCols += "[STUDENTS_state_], ";
			}

			if (q.Contains("STUDENTS_country_"))
			{
				insertCols += "[STUDENTS_country_], ";
				selectCols += "[STUDENTS_country_], ";
			}

			if (q.Contains("STUDENTS_ZIP_"))
			{
				insertCols += "[STUDENTS_ZIP_], ";
				selectCols += "[STUDENTS_ZIP_], ";
			}

			if (q.Contains("VOID_"))
			{
				insertCols += "[VOID_], ";
				selectCols += "[VOID_], ";
			}

			if (q.Contains("FILERS_employer_ID_no_"))
			{
				insertCols += "[FILERS_employer_ID_no_], ";
				selectCols += "[FILERS_employer_ID_no_], ";
				insertCols += "[FILERS_employer_ID_no__enc], ";
				selectCols += "[FILERS_employer_ID_no__enc], ";
			}

			if (q.Contains("Service_Provider_Acct_No_"))
			{
				insertCols += "[Service_Provider_Acct_No_], ";
				selectCols += "[Service_Provider_Acct_No_], ";
			}

			if (q.Contains("Payments_received_"))
			{
				insertCols += "[Payments_received_], ";
				selectCols += "[Payments_received_], ";
			}

			if (q.Contains("Adjustments_prior_year_"))
			{
				insertCols += "[Adjustments_prior_year_], ";
				selectCols += "[Adjustments_prior_year_], ";
			}

			if (q.Contains("Adjustments_scholarships_"))
			{
				insertCols += "[Adjustments_scholarships_], ";
				selectCols += "[Adjustments_scholarships_], ";
			}

			if (q.Contains("includes_amounts_"))
			{
				insertCols += "[includes_amounts_], ";
				selectCols += "[includes_amounts_], ";
			}

			if (q.Contains("graduate_student_"))
			{
				insertCols += "[graduate_student_], ";
				selectCols += "[graduate_student_], ";
			}

			if (q.Contains("Scholarships_grants_"))
			{
				insertCols += "[Scholarships_grants_], ";
				selectCols += "[Scholarships_grants_], ";
			}

			if (q.Contains("contract_reimb_refund_"))
			{
				insertCols += "[contract_reimb_refund_], ";
				selectCols += "[contract_reimb_refund_], ";
			}

			if (q.Contains("FILERS_Name1_"))
			{
				insertCols += "[FILERS_Name1_], ";
				selectCols += "[FILERS_Name1_], ";
			}

			if (q.Contains("half_time_student_"))
			{
				insertCols += "[half_time_student_], ";
				selectCols += "[half_time_student_], ";
			}

			if (q.Contains("TIN_verification_"))
			{
				insertCols += "[TIN_verification_], ";
				selectCols += "[TIN_verification_], ";
			}

			if (q.Contains("Recipient_email_"))
			{
				insertCols += "[Recipient_email_], ";
				selectCols += "[Recipient_email_], ";
			}

			if (q.Contains("Recipient_phone_"))
			{
				insertCols += "[Recipient_phone_], ";
				selectCols += "[Recipient_phone_], ";
			}

			if (q.Contains("FILERS_email_"))
			{
				insertCols += "[FILERS_email_], ";
				selectCols += "[FILERS_email_], ";
			}

			if (q.Contains("FILERS_state_"))
			{
				insertCols += "[FILERS_state_], ";
				selectCols += "[FILERS_state_], ";
			}

			if (q.Contains("FILERS_country_"))
			{
				insertCols += "[FILERS_country_], ";
				selectCols += "[FILERS_country_], ";
			}

			// Cutting two characters removes the trailing comma and space. Id is always appended,
			// so there is always an entry to cut from.
			insertCols = insertCols.Substring(0, insertCols.Length - 2);
			selectCols = selectCols.Substring(0, selectCols.Length - 2);
			string insertSql = insertCols + selectCols + " FROM @rows";
			return insertSql;
        }

		private string GetUpdateSql()
        {
			List<string> cols = GetTableParameterColumnNames("Forms2020", "1098-T_tbl");
			HashSet<string> q = new HashSet<string>();
			foreach (string col in cols)
			{
				q.Add(col);
			}

			string updateCols = "UPDATE a SET ";
			string fromTable = " FROM [Forms2020].[1098-T] a INNER JOIN @rows b ";
			string onId = "ON a.[Id] = b.Id";
			
			if (q.Contains("CORRECTED_"))
			{
				updateCols += "a.[CORRECTED_] = b.[CORRECTED_], ";
			}

			if (q.Contains("FILERS_address_2_"))
			{
				updateCols += "a.[FILERS_address_2_] = b.[FILERS_address_2_], ";
			}

			if (q.Contains("FILERS_ZIP_code_"))
			{
				updateCols += "a.[FILERS_ZIP_code_] = b.[FILERS_ZIP_code_], ";
			}

			if (q.Contains("FILERS_telephone_number_"))
			{
				updateCols += "a.[FILERS_telephone_number_] = b.[FILERS_telephone_number_], ";
			}

			if (q.Contains("STUDENTS_TIN_"))
			{
				updateCols += "a.[STUDENTS_TIN_] = b.[STUDENTS_TIN_], ";
				updateCols += "a.[STUDENTS_TIN__enc] = b.[STUDENTS_TIN__enc], ";
			}

			if (q.Contains("STUDENTS_Name1_"))
			{
				updateCols += "a.[STUDENTS_Name1_] = b.[STUDENTS_Name1_], ";
			}

			if (q.Contains("STUDENTS_Name2_"))
			{
				updateCols += "a.[STUDENTS_Name2_] = b.[STUDENTS_Name2_], ";
			}

			if (q.Contains("FILERS_city_"))
			{
				updateCols += "a.[FILERS_city_] = b.[FILERS_city_], ";
			}

			if (q.Contains("FILERS_address_1_"))
			{
				updateCols += "a.[FILERS_address_1_] = b.[FILERS_address_1_], ";
			}

			if (q.Contains("STUDENTS_address_1_"))
			{
				updateCols += "a.[STUDENTS_address_1_] = b.[STUDENTS_address_1_], ";
			}

			if (q.Contains("STUDENTS_address_2_"))
			{
				updateCols += "a.[STUDENTS_address_2_] = b.[STUDENTS_address_2_], ";
			}

			if (q.Contains("STUDENTS_city_"))
			{
				updateCols += "a.[STUDENTS_city_] = b.[STUDENTS_city_], ";
			}

			if (q.Contains("STUDENTS_state_"))
			{
				updateCols += "a.[STUDENTS_state_] = b.[STUDENTS_state_], ";
			}

			if (q.Contains("STUDENTS_country_"))
			{
				updateCols += "a.[STUDENTS_country_] = b.[STUDENTS_country_], ";
			}

			if (q.Contains("STUDENTS_ZIP_"))
			{
				updateCols += "a.[STUDENTS_ZIP_] = b.[STUDENTS_ZIP_], ";
			}

			if (q.Contains("VOID_"))
			{
				updateCols += "a.[VOID_] = b.[VOID_], ";
			}

			if (q.Contains("FILERS_employer_ID_no_"))
			{
				updateCols += "a.[FILERS_employer_ID_no_] = b.[FILERS_employer_ID_no_], ";
				updateCols += "a.[FILERS_employer_ID_no__enc] = b.[FILERS_employer_ID_no__enc], ";
			}

			if (q.Contains("Service_Provider_Acct_No_"))
			{
				updateCols += "a.[Service_Provider_Acct_No_] = b.[Service_Provider_Acct_No_], ";
			}

			if (q.Contains("Payments_received_"))
			{
				updateCols += "a.[Payments_received_] = b.[Payments_received_], ";
			}

			if (q.Contains("Adjustments_prior_year_"))
			{
				updateCols += "a.[Adjustments_prior_year_] = b.[Adjustments_prior_year_], ";
			}

			if (q.Contains("Adjustments_scholarships_"))
			{
				updateCols += "a.[Adjustments_scholarships_] = b.[Adjustments_scholarships_], ";
			}

			if (q.Contains("includes_amounts_"))
			{
				updateCols += "a.[includes_amounts_] = b.[includes_amounts_], ";
			}

			if (q.Contains("graduate_student_"))
			{
				updateCols += "a.[graduate_student_] = b.[graduate_student_], ";
			}

			if (q.Contains("Scholarships_grants_"))
			{
				updateCols += "a.[Scholarships_grants_] = b.[Scholarships_grants_], ";
			}

			if (q.Contains("contract_reimb_refund_"))
			{
				updateCols += "a.[contract_reimb_refund_] = b.[contract_reimb_refund_], ";
			}

			if (q.Contains("FILERS_Name1_"))
			{
				updateCols += "a.[FILERS_Name1_] = b.[FILERS_Name1_], ";
			}

			if (q.Contains("half_time_student_"))
			{
				updateCols += "a.[half_time_student_] = b.[half_time_student_], ";
			}

			if (q.Contains("TIN_verification_"))
			{
				updateCols += "a.[TIN_verification_] = b.[TIN_verification_], ";
			}

			if (q.Contains("Recipient_email_"))
			{
				updateCols += "a.[Recipient_email_] = b.[Recipient_email_], ";
			}

			if (q.Contains("Recipient_phone_"))
			{
				updateCols += "a.[Recipient_phone_] = b.[Recipient_phone_], ";
			}

			if (q.Contains("FILERS_email_"))
			{
				updateCols += "a.[FILERS_email_] = b.[FILERS_email_], ";
			}

			if (q.Contains("FILERS_state_"))
			{
				updateCols += "a.[FILERS_state_] = b.[FILERS_state_], ";
			}

			if (q.Contains("FILERS_country_"))
			{
				updateCols += "a.[FILERS_country_] = b.[FILERS_country_], ";
			}

			// Unlike the insert and select builders, this one has no entry that is always
			// appended. The type needs at least one column besides Id for the two-character cut to
			// remove only a trailing comma and space.
			updateCols = updateCols.Substring(0, updateCols.Length - 2);
            string updateSql = updateCols + fromTable + onId;
			return updateSql;
		}

        private string GetSelectSql()
        {
			List<string> cols = GetTableParameterColumnNames("Forms2020", "1098-T_tbl");
			HashSet<string> q = new HashSet<string>();
			foreach (string col in cols)
			{
				q.Add(col);
			}

			string selectCols = "SELECT a.[Id], ";
			string fromTable = " FROM [Forms2020].[1098-T] a INNER JOIN @rows b ";
			string onId = "ON a.[Id] = b.Id";
			
			if (q.Contains("CORRECTED_"))
			{
				selectCols += "a.[CORRECTED_], ";
			}

			if (q.Contains("FILERS_address_2_"))
			{
				selectCols += "a.[FILERS_address_2_], ";
			}

			if (q.Contains("FILERS_ZIP_code_"))
			{
				selectCols += "a.[FILERS_ZIP_code_], ";
			}

			if (q.Contains("FILERS_telephone_number_"))
			{
				selectCols += "a.[FILERS_telephone_number_], ";
			}

			if (q.Contains("STUDENTS_TIN_"))
			{
				selectCols += "a.[STUDENTS_TIN_], ";
				selectCols += "a.[STUDENTS_TIN__enc], ";
			}

			if (q.Contains("STUDENTS_Name1_"))
			{
				selectCols += "a.[STUDENTS_Name1_], ";
			}

			if (q.Contains("STUDENTS_Name2_"))
			{
				selectCols += "a.[STUDENTS_Name2_], ";
			}

			if (q.Contains("FILERS_city_"))
			{
				selectCols += "a.[FILERS_city_], ";
			}

			if (q.Contains("FILERS_address_1_"))
			{
				selectCols += "a.[FILERS_address_1_], ";
			}

			if (q.Contains("STUDENTS_address_1_"))
			{
				selectCols += "a.[STUDENTS_address_1_], ";
			}

			if (q.Contains("STUDENTS_address_2_"))
			{
				selectCols += "a.[STUDENTS_address_2_], ";
			}

			if (q.Contains("STUDENTS_city_"))
			{
				selectCols += "a.[STUDENTS_city_], ";
			}

			if (q.Contains("STUDENTS_state_"))
			{
				selectCols += "a.[STUDENTS_state_], ";
			}

			if (q.Contains("STUDENTS_country_"))
			{
				selectCols += "a.[STUDENTS_country_], ";
			}

			if (q.Contains("STUDENTS_ZIP_"))
			{
				selectCols += "a.[STUDENTS_ZIP_], ";
			}

			if (q.Contains("VOID_"))
			{
				selectCols += "a.[VOID_], ";
			}

			if (q.Contains("FILERS_employer_ID_no_"))
			{
				selectCols += "a.[FILERS_employer_ID_no_], ";
				selectCols += "a.[FILERS_employer_ID_no__enc], ";
			}

			if (q.Contains("Service_Provider_Acct_No_"))
			{
				selectCols += "a.[Service_Provider_Acct_No_], ";
			}

			if (q.Contains("Payments_received_"))
			{
				selectCols += "a.[Payments_received_], ";
			}

			if (q.Contains("Adjustments_prior_year_"))
			{
				selectCols += "a.[Adjustments_prior_year_], ";
			}

			if (q.Contains("Adjustments_scholarships_"))
			{
				selectCols += "a.[Adjustments_scholarships_], ";
			}

			if (q.Contains("includes_amounts_"))
			{
				selectCols += "a.[includes_amounts_], ";
			}

			if (q.Contains("graduate_student_"))
			{
				selectCols += "a.[graduate_student_], ";
			}

			if (q.Contains("Scholarships_grants_"))
			{
				selectCols += "a.[Scholarships_grants_], ";
			}

			if (q.Contains("contract_reimb_refund_"))
			{
				selectCols += "a.[contract_reimb_refund_], ";
			}

			if (q.Contains("FILERS_Name1_"))
			{
				selectCols += "a.[FILERS_Name1_], ";
			}

			if (q.Contains("half_time_student_"))
			{
				selectCols += "a.[half_time_student_], ";
			}

			if (q.Contains("TIN_verification_"))
			{
				selectCols += "a.[TIN_verification_], ";
			}

			if (q.Contains("Recipient_email_"))
			{
				selectCols += "a.[Recipient_email_], ";
			}

			if (q.Contains("Recipient_phone_"))
			{
				selectCols += "a.[Recipient_phone_], ";
			}

			if (q.Contains("FILERS_email_"))
			{
				selectCols += "a.[FILERS_email_], ";
			}

			if (q.Contains("FILERS_state_"))
			{
				selectCols += "a.[FILERS_state_], ";
			}

			if (q.Contains("FILERS_country_"))
			{
				selectCols += "a.[FILERS_country_], ";
			}

			selectCols = selectCols.Substring(0, selectCols.Length - 2);
            string selectSql = selectCols + fromTable + onId;
			return selectSql;
		}

        private string GetDeleteSql()
        {
            string deleteCols = "DELETE a ";
            string fromTable = "FROM [Forms2020].[1098-T] a INNER JOIN @rows b ";
            string onId = "ON a.[Id] = b.Id";
            string deleteSql = deleteCols + fromTable + onId;
            return deleteSql;
        }

		/// <summary>
		/// Reads the column names of a user-defined table type by joining sys.table_types,
		/// sys.columns and sys.schemas, ordered by column_id, which is the positional order the
		/// table-valued parameter uses. It relies on SetConnection having been called. An empty
		/// result leaves the cache empty, so the catalog is queried again on the next call.
		/// </summary>
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// After the first non-empty load, the arguments are not looked at and the cached list
			// is returned.
			if (_tableColumnNames.Count > 0)
				return _tableColumnNames;

            if(_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }

			List<string> tableColumnNames = new List<string>();

			string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

			using (var connection = new SqlCommand())
			{
				if (_transaction != null)
					connection.Transaction = _transaction;
				connection.Connection = _connection;
				connection.CommandType = CommandType.Text;
				connection.CommandText = sql;
				// The type and schema names are bound as parameters rather than placed into the
				// SQL text.
				connection.Parameters.AddWithValue("tableTypeName", tableTypeName);
				connection.Parameters.AddWithValue("schemaName", schemaName);
				using (SqlDataAdapter da = new SqlDataAdapter(connection))
				{
					DataSet ds = new DataSet();
					da.Fill(ds);
					var dt = ds.Tables[0];
					foreach (DataRow row in dt.Rows)
					{
						tableColumnNames.Add(row["ColumnName"].ToString());
					}
				}
			}

			// The cache is assigned only after the whole list has been read, so an exception
			// during the query leaves it empty.
			_tableColumnNames = tableColumnNames;
			return tableColumnNames;
		}
    }
}
