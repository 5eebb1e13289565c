/*
 * Reads and writes rows of the [Forms2020].[1096] SQL Server table for objects that implement
 * IForm1096DataObject, sending each batch of objects as one table-valued parameter named @rows.
 * Each public operation first drops items that do not implement that interface. It then builds its
 * SQL text from the column list of the Forms2020.1096_tbl table type, packs the objects into a
 * DataTable with those columns and runs a single command. Select then copies the returned rows
 * back onto the same objects, matched by Id through a dictionary. The column list is read from the
 * database catalog once and cached in a static list shared by every instance. SetConnection must
 * be called before any operation, and the delegates given to SetEncryptionMethods decide how the
 * Employer_Identification_Number pair of columns is written and read.
 */
using FireFormData.Forms2020;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace FireFormData.Forms2020
{
	[FormType("1096")]
	[FormYear(2020)]
	[DataOperations]
	public class _1096_DatabaseOperations : IDatabaseOperations
	{
		/// <summary>
		/// Connection used by every command. It is opened on demand whenever it is found Closed and
		/// is never closed here, so its lifetime belongs to whoever supplied it through
		/// SetConnection.
		/// </summary>
		private SqlConnection _connection;
		/// <summary>
		/// Optional transaction attached to each command when it is not null. ADO.NET requires a
		/// command on a connection with a pending local transaction to be enlisted in that
		/// transaction, so this must be the connection's active transaction if it has one.
		/// </summary>
		private SqlTransaction _transaction;
		/// <summary>
		/// Column names of the Forms2020.1096_tbl table type, in column_id order. Because the field
		/// is static, the first instance that queries the catalog fills it and every instance in
		/// the process then reuses it. An empty list means the names have not been loaded yet.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();

		/// <summary>
		/// Maps Id to the caller's own object for the current call, so that Select results are
		/// written back onto the same instances. FillDictionary replaces it on each Select, Update
		/// and Delete.
		/// </summary>
		private Dictionary<long, IForm1096DataObject> _IdDataObjectDict     = new Dictionary<long, IForm1096DataObject>();
		private Dictionary<Guid, IForm1096DataObject> _ObjectIdDataObjectDict = new Dictionary<Guid, IForm1096DataObject>();

		/// <summary>
		/// Optional string transforms for the Employer_Identification_Number value. When they are
		/// null, the plain column is written and read unchanged.
		/// </summary>
		private Func<string, string> _encrypt;
		private Func<string, string> _decrypt;

		private delegate void SetSqlParameters(SqlParameterCollection parameters, IForm1096DataObject data);

		public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
		{
			// Either delegate may be null. _encrypt is used only when rows are built to send and
			// _decrypt only when rows are read back, so each can be set without the other.
			_encrypt = encrypt;
			_decrypt = decrypt;
		}

		/// <summary>
		/// This method must be called after the constructor before other methods will work.
		/// </summary>
		/// <param name="connection"></param>
		public void SetConnection(IDatabaseConnection connection)
		{
			// Only the connection and its transaction are copied out of the wrapper. A null
			// Transaction means commands run without one, and CheckConnection tests only the
			// copied connection.
			_connection = connection.Connection;
			_transaction = connection.Transaction;
		}

		#region Operation methods

		/// <summary>
		/// Run select statement against list of data items.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns></returns>
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			// CheckConnection must run before the SQL builders, because they call
			// GetTableParameterColumnNames, which uses _connection whenever the column cache is
			// still empty.
			CheckConnection();
			string sql = GetSelectSql();
			// The Id lookup must be filled before ExecuteData, which maps every returned row
			// through it. ChangeListType is evaluated twice here, giving two lists over the same
			// objects. Duplicate Ids make ToDictionary throw at this point, before any SQL runs,
			// and that exception reaches the caller instead of becoming a failed result.
			FillDictionary(ChangeListType(dataItems));
			// Errors raised while the query runs or while rows are mapped come back inside the
			// result object rather than being thrown.
			return ExecuteData(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Run insert command against list of data items.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns>
		/// True if data saved
		/// </returns>
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			// Insert builds no Id lookup because ExecuteSql writes nothing back onto the objects.
			// Ids travel inside @rows and are inserted explicitly, so each object must already
			// carry the Id it is to be stored under.
			CheckConnection();
			string sql = GetInsertSql();
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Run update command against list of data items.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns>
		/// True if data saved
		/// </returns>
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetUpdateSql();
			// Only table rows whose Id matches an item are changed. Items with an Id that has no
			// matching row are skipped by the inner join without an error. As in Select, duplicate
			// Ids throw from ToDictionary before the command runs.
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Run Delete command against list of data items.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns>
		/// True if data deleted
		/// </returns>
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetDeleteSql();
			// GetDataIntoTableValue still builds every column of each row for the delete, even
			// though the DELETE statement joins on Id alone.
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Operations can only act on objects that their interface type.
		/// This function retrieves a list in the proper type from the full list that this data operator can act on.
		/// </summary>
		/// <param name="objects"></param>
		/// <returns></returns>
		private List<IForm1096DataObject> ChangeListType(List<object> objects)
		{
			var myType = typeof(IForm1096DataObject);

			// IsAssignableFrom on each item's runtime type keeps only objects that implement the
			// interface, in their original order. An empty result is allowed and gives an empty
			// @rows table, so the command runs and touches nothing. A null element throws from
			// GetType.
			var dataObjects = objects.Where(q => myType.IsAssignableFrom(q.GetType()))
							  .Select(q => (IForm1096DataObject)q).ToList();

			return dataObjects;
		}

		/// <summary>
		/// Operations can only act on objects that their interface type.
		/// This function retrieves a list in the proper type from the full list that this data operator can act on.
		/// </summary>
		/// <param name="objects"></param>
		/// <returns></returns>
		public List<object> ExtractOperableItems(List<object> objects)
		{
			var myType      = typeof(IForm1096DataObject);
			// Applies the same filter as ChangeListType but keeps the items typed as object, so a
			// caller can pick out the items this class will act on before calling an operation.
			var dataObjects = objects.Where(q => myType.IsAssignableFrom(q.GetType())).ToList();

			return dataObjects;
		}

		/// <summary>
		/// Check connection before running operations.
		/// </summary>
		private void CheckConnection()
		{
			if (_connection == null)
			{
				// This plain Exception is raised outside any try block, so a missing SetConnection
				// reaches the caller directly and not as a failed DatabaseOperationResult.
				throw new Exception("SetConnection must be called before other methods");
			}
		}

		/// <summary>
		/// Clear lookup dictionaries before running another operation.
		/// </summary>
		private void ClearDictionaries()
		{
			_IdDataObjectDict.Clear();
		}

		/// <summary>
		/// Setup dictionaries for later use by the select command.
		/// </summary>
		/// <param name="dataItems"></param>
		private void FillDictionary(List<IForm1096DataObject> dataItems)
		{
			ClearDictionaries();
			// ToDictionary builds a new dictionary instead of adding to the cleared one. Keys are
			// Id, so two items that both have Id 7 raise ArgumentException.
			_IdDataObjectDict     = dataItems.ToDictionary(x => x.Id, x => x);
		}

		/// <summary>
		/// Execute select procedure on the supplied objects.  Fill the objects with results.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns></returns>
		private DatabaseOperationResult ExecuteData(List<IForm1096DataObject> dataItems, string sql)
		{
			// The connection is opened only when its state is Closed. Any other state is used as
			// found, and the connection is left open afterwards.
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			DatabaseOperationResult result;
			using (SqlCommand cmd = new SqlCommand())
			{
				if (_transaction != null)
				{
					// Enlisting the command is required when the connection has an active local
					// transaction, otherwise ADO.NET refuses to execute it.
					cmd.Transaction = _transaction;
				}

				cmd.Connection  = _connection;
				cmd.CommandType = CommandType.Text;
				cmd.CommandText = sql;

				// Building the table reads the cached column list. Both this step and the Open
				// call above lie outside the try, so their exceptions propagate to the caller.
				DataTable dataTable = GetDataIntoTableValue(dataItems);

				// The parameter names the server table type Forms2020.1096_tbl. SQL Server matches
				// a DataTable sent as a structured parameter to the type's columns by ordinal
				// position, which is why GetDataIntoTableValue adds columns in the catalog's
				// column_id order.
				var parameter = new SqlParameter
				{
					ParameterName = "@rows",
					SqlDbType     = SqlDbType.Structured,
					Value         = dataTable,
					TypeName      = "Forms2020.1096_tbl"
				};

				cmd.Parameters.Add(parameter);

				try
				{
					using (var dad = new SqlDataAdapter(cmd))
					{
						var ds = new DataSet();
						// Fill runs the generated SELECT and loads its single result set into the
						// first table of the DataSet.
						dad.Fill(ds);
						var dt = ds.Tables[0];
						// Each returned row is written onto the caller's object that has the same
						// Id. Ids sent in @rows that have no table row return nothing, so those
						// objects keep their current values and the call still reports success.
						foreach (DataRow row in dt.Rows)
						{
							var obj = FindDataObjectUsingDataRow(row);
							if (obj == null)
								throw new Exception("Value not found when mapping results");

							FillObjectFromDataRow(row, obj);
						}
					}

					result = new DatabaseOperationResult(true, null, "");
				}
				catch (Exception ex)
				{
					// Any failure during Fill or mapping becomes a failed result that carries the
					// exception and the SQL text, so callers have to inspect the result rather
					// than catch.
					result = new DatabaseOperationResult(false, ex, sql);
				}
			}

			return result;
		}

		/// <summary>
		/// Search lookup dictionaries for the data object related to this row
		/// </summary>
		/// <param name="row"></param>
		/// <returns>
		/// Data object related to data row sent in
		/// </returns>
		private IForm1096DataObject FindDataObjectUsingDataRow(DataRow row)
		{
			// The cast requires the Id column to come back as a 64-bit integer. Any other type
			// throws InvalidCastException, which ExecuteData reports as a failed result.
			long Id = (long)row["Id"];

			if (_IdDataObjectDict.ContainsKey(Id))
				return _IdDataObjectDict[Id];

			// Returning null for an unknown Id leaves the choice of how to fail to ExecuteData.
			return null;
		}

		/// <summary>
		/// Fill provided data object with data from row.
		/// </summary>
		/// <param name="row"></param>
		/// <param name="dataObject"></param>
		private void FillObjectFromDataRow(DataRow row, IForm1096DataObject dataObject)
		{
			// The column set is rebuilt for every row from the cached list, so no database call is
			// made here. It limits reading to the columns the table type defines, which are the
			// same columns GetSelectSql put into the result.
			List<string>  columns = GetTableParameterColumnNames("Forms2020", "1096_tbl");
			HashSet<string> set     = new HashSet<string>();
			foreach(var name in columns)
			{
				set.Add(name);
			}

			// Id is copied back even though it equals the lookup key that found this object.
			dataObject.Id = (long)row["Id"];
			if (set.Contains("FILERS_address_1"))
				dataObject.FILERS_address_1 = row.Field<string>("FILERS_address_1");
			if (set.Contains("_1099_oid_96"))
				dataObject._1099_oid_96 = row.Field<bool ?>("_1099_oid_96");
			if (set.Contains("FILERS_name1"))
				dataObject.FILERS_name1 = row.Field<string>("FILERS_name1");
			if (set.Contains("FILERS_name2"))
				dataObject.FILERS_name2 = row.Field<string>("FILERS_name2");
			if (set.Contains("FILERS_address2"))
				dataObject.FILERS_address2 = row.Field<string>("FILERS_address2");
			if (set.Contains("Employers_contact_person"))
				dataObject.Employers_contact_person = row.Field<string>("Employers_contact_person");
			if (set.Contains("Telephone_number"))
				dataObject.Telephone_number = row.Field<string>("Telephone_number");
			if (set.Contains("Email_address"))
				dataObject.Email_address = row.Field<string>("Email_address");
			if (set.Contains("Fax_number"))
				dataObject.Fax_number = row.Field<string>("Fax_number");
			if (set.Contains("Employer_Identification_Number"))
			{
				// When _decrypt is set, a non-blank plain column wins, and the encrypted column is
				// decrypted only when the plain one is null, empty or whitespace. For example, a
				// row written with _encrypt has an empty plain value, so its _enc text goes to
				// _decrypt. A row written without _encrypt has a plain value and is used as is.
				// The _enc column can be read here because GetSelectSql selects it together with
				// the plain column.
				if (_decrypt != null)
				{
					if (!String.IsNullOrWhiteSpace(row.Field<string>("Employer_Identification_Number")))
					{
						dataObject.Employer_Identification_Number = row.Field<string>("Employer_Identification_Number");
					}
					else
					{
						dataObject.Employer_Identification_Number = _decrypt(row.Field<string>("Employer_Identification_Number_enc"));
					}
				}
				else
				{
					// Without _decrypt the encrypted column is ignored and only the plain value is
					// read.
					dataObject.Employer_Identification_Number = row.Field<string>("Employer_Identification_Number");
				}
			}
			if (set.Contains("Social_security_number"))
				dataObject.Social_security_number = row.Field<string>("Social_security_number");
			if (set.Contains("Total_number_forms"))
				dataObject.Total_number_forms = row.Field<string>("Total_number_forms");
			if (set.Contains("Federal_tax_withheld"))
				dataObject.Federal_tax_withheld = row.Field<decimal ?>("Federal_tax_withheld");
			if (set.Contains("Total_amount_Form_1096"))
				dataObject.Total_amount_Form_1096 = row.Field<decimal ?>("Total_amount_Form_1096");
			if (set.Contains("_1099Misc_NEC"))
				dataObject._1099Misc_NEC = row.Field<bool ?>("_1099Misc_NEC");
			if (set.Contains("Select_Payer"))
				dataObject.Select_Payer = row.Field<string>("Select_Payer");
			if (set.Contains("FILERS_city_"))
				dataObject.FILERS_city_ = row.Field<string>("FILERS_city_");
			if (set.Contains("FILERS_state_"))
				dataObject.FILERS_state_ = row.Field<string>("FILERS_state_");
			if (set.Contains("FILERS_country_"))
				dataObject.FILERS_country_ = row.Field<string>("FILERS_country_");
			if (set.Contains("FILERS_zip_"))
				dataObject.FILERS_zip_ = row.Field<string>("FILERS_zip_");
			if (set.Contains("w_2g_32"))
				dataObject.w_2g_32 = row.Field<bool ?>("w_2g_32");
			if (set.Contains("_1097_btc_50"))
				dataObject._1097_btc_50 = row.Field<bool ?>("_1097_btc_50");
			if (set.Contains("_1098_81"))
				dataObject._1098_81 = row.Field<bool ?>("_1098_81");
			if (set.Contains("_1098_c_78"))
				dataObject._1098_c_78 = row.Field<bool ?>("_1098_c_78");
			if (set.Contains("_1098_e_84"))
				dataObject._1098_e_84 = row.Field<bool ?>("_1098_e_84");
			if (set.Contains("_1098_f_03"))
				dataObject._1098_f_03 = row.Field<bool ?>("_1098_f_03");
			if (set.Contains("_1098_q_74"))
				dataObject._1098_q_74 = row.Field<bool ?>("_1098_q_74");
			if (set.Contains("_1098_t_83"))
				dataObject._1098_t_83 = row.Field<bool ?>("_1098_t_83");
			if (set.Contains("_1099_a_80"))
				dataObject._1099_a_80 = row.Field<bool ?>("_1099_a_80");
			if (set.Contains("_1099_b_79"))
				dataObject._1099_b_79 = row.Field<bool ?>("_1099_b_79");
			if (set.Contains("_1099_c_85"))
				dataObject._1099_c_85 = row.Field<bool ?>("_1099_c_85");
			if (set.Contains("_1099_cap_73"))
				dataObject._1099_cap_73 = row.Field<bool ?>("_1099_cap_73");
			if (set.Contains("_1099_div_91"))
				dataObject._1099_div_91 = row.Field<bool ?>("_1099_div_91");
			if (set.Contains("_1099_g_86"))
				dataObject._1099_g_86 = row.Field<bool ?>("_1099_g_86");
			if (set.Contains("_1099_int_92"))
				dataObject._1099_int_92 = row.Field<bool ?>("_1099_int_92");
			if (set.Contains("_1099_k_10"))
				dataObject._1099_k_10 = row.Field<bool ?>("_1099_k_10");
			if (set.Contains("_1099_ls_16"))
				dataObject._1099_ls_16 = row.Field<bool ?>("_1099_ls_16");
			if (set.Contains("_1099_ltc_93"))
				dataObject._1099_ltc_93 = row.Field<bool ?>("_1099_ltc_93");
			if (set.Contains("_1099_misc_95"))
				dataObject._1099_misc_95 = row.Field<bool ?>("_1099_misc_95");
			if (set.Contains("_1099_nec_71"))
				dataObject._1099_nec_71 = row.Field<bool ?>("_1099_nec_71");
			if (set.Contains("_1099_patr_97"))
				dataObject._1099_patr_97 = row.Field<bool ?>("_1099_patr_97");
			if (set.Contains("_1099_q_31"))
				dataObject._1099_q_31 = row.Field<bool ?>("_1099_q_31");
			if (set.Contains("_1099_qa_1a"))
				dataObject._1099_qa_1a = row.Field<bool ?>("_1099_qa_1a");
			if (set.Contains("_1099_r_98"))
				dataObject._1099_r_98 = row.Field<bool ?>("_1099_r_98");
			if (set.Contains("_1099_s_75"))
				dataObject._1099_s_75 = row.Field<bool ?>("_1099_s_75");
			if (set.Contains("_1099_sa_94"))
				dataObject._1099_sa_94 = row.Field<bool ?>("_1099_sa_94");
			if (set.Contains("_1099_sb_43"))
				dataObject._1099_sb_43 = row.Field<bool ?>("_1099_sb_43");
			if (set.Contains("_3921_25"))
				dataObject._3921_25 = row.Field<bool ?>("_3921_25");
			if (set.Contains("_3922_26"))
				dataObject._3922_26 = row.Field<bool ?>("_3922_26");
			if (set.Contains("_5498_28"))
				dataObject._5498_28 = row.Field<bool ?>("_5498_28");
			if (set.Contains("_5498_esa_72"))
				dataObject._5498_esa_72 = row.Field<bool ?>("_5498_esa_72");
			if (set.Contains("_5498_qa_2a"))
				dataObject._5498_qa_2a = row.Field<bool ?>("_5498_qa_2a");
			if (set.Contains("_5498_sa_27"))
				dataObject._5498_sa_27 = row.Field<bool ?>("_5498_sa_27");
		}

		/// <summary>
		/// Execute insert, update or delete statement on provided data.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns>
		/// True if data saved
		/// </returns>
		private DatabaseOperationResult ExecuteSql(List<IForm1096DataObject> dataItems, string sql)
		{
			// Connection handling and parameter setup match ExecuteData. The two methods differ
			// only in how the command is run and whether results are read back.
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			DatabaseOperationResult result;
			using (SqlCommand cmd = new SqlCommand())
			{
				if (_transaction != null)
				{
					cmd.Transaction = _transaction;
				}

				cmd.Connection  = _connection;
				cmd.CommandType = CommandType.Text;
				cmd.CommandText = sql;

				// As in ExecuteData, opening the connection and building the table stay outside
				// the try, so failures there propagate instead of producing a result.
				DataTable dataTable = GetDataIntoTableValue(dataItems);

				var parameter = new SqlParameter
				{
					ParameterName = "@rows",
					SqlDbType     = SqlDbType.Structured,
					Value         = dataTable,
					TypeName      = "Forms2020.1096_tbl"
				};

				cmd.Parameters.Add(parameter);

				try
				{
					// ExecuteNonQuery runs the INSERT, UPDATE or DELETE as one statement over
					// every row in @rows. The affected-row count is discarded, so success means
					// only that no exception was raised, even when no row matched.
					cmd.ExecuteNonQuery();
					result = new DatabaseOperationResult(true, null, "");
				}
				catch (Exception ex)
				{
					// A database error, such as an Id that already exists on insert, is captured
					// here together with the SQL text that failed.
					result = new DatabaseOperationResult(false, ex, sql);
				}
			}

			return result;
		}

		/// <summary>
		/// Return data table with filled with values from the objects.  Matches table type.
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns>
		/// Data table with all fields provided by data objects.
		/// </returns>
		private DataTable GetDataIntoTableValue(List<IForm1096DataObject> dataItems)
		{
			DataTable returnTable = new DataTable();
			// The column list comes from the database and not from the interface, so every
			// assignment below is guarded by set.Contains, and properties that have no matching
			// column are not sent.
			List<string>  columns = GetTableParameterColumnNames("Forms2020", "1096_tbl");
			HashSet<string> set     = new HashSet<string>();
			foreach(var name in columns)
			{
				// Columns are added by name only, which gives them the default string data type.
				// They are added in the catalog's column_id order so that they line up by position
				// with Forms2020.1096_tbl when sent.
				returnTable.Columns.Add(name);
				set.Add(name);
			}

			// Produces one row per object in input order. An empty list yields a table that has
			// all the columns but no rows.
			foreach (var dataObject in dataItems)
			{
				var newRow = returnTable.NewRow();
				// Id is written without a check, so the table type must contain an Id column,
				// otherwise the DataRow indexer throws ArgumentException.
				newRow["Id"] = dataObject.Id;
				if (set.Contains("FILERS_address_1"))
					newRow["FILERS_address_1"] =dataObject.FILERS_address_1;
				if (set.Contains("FILERS_name1"))
					newRow["FILERS_name1"] =dataObject.FILERS_name1;
				if (set.Contains("FILERS_name2"))
					newRow["FILERS_name2"] =dataObject.FILERS_name2;
				if (set.Contains("FILERS_address2"))
					newRow["FILERS_address2"] =dataObject.FILERS_address2;
				if (set.Contains("Employers_contact_person"))
					newRow["Employers_contact_person"] =dataObject.Employers_contact_person;
				if (set.Contains("Telephone_number"))
					newRow["Telephone_number"] =dataObject.Telephone_number;
				if (set.Contains("Email_address"))
					newRow["Email_address"] =dataObject.Email_address;
				if (set.Contains("Fax_number"))
					newRow["Fax_number"] =dataObject.Fax_number;
				if (set.Contains("Employer_Identification_Number"))
				{
					// With _encrypt set, the plain column is blanked and the encrypted text goes
					// to _enc. Without it, the plain value is sent and _enc is blanked. Both
					// branches write _enc, so the table type must define
					// Employer_Identification_Number_enc whenever it defines
					// Employer_Identification_Number. FillObjectFromDataRow relies on the blank
					// plain value to know when it must decrypt.
					if (_encrypt != null)
					{
						newRow["Employer_Identification_Number"]      = string.Empty;
						newRow["Employer_Identification_Number_enc"] = _encrypt(dataObject.Employer_Identification_Number);
					}
					else
					{
						newRow["Employer_Identification_Number"]      = dataObject.Employer_Identification_Number;
						newRow["Employer_Identification_Number_enc"] = string.Empty;
					}
				}
				if (set.Contains("Social_security_number"))
					newRow["Social_security_number"] =dataObject.Social_security_number;
				if (set.Contains("Total_number_forms"))
					newRow["Total_number_forms"] =dataObject.Total_number_forms;
				if (set.Contains("Federal_tax_withheld"))
					newRow["Federal_tax_withheld"] =dataObject.Federal_tax_withheld;
				if (set.Contains("Total_amount_Form_1096"))
					newRow["Total_amount_Form_1096"] =dataObject.Total_amount_Form_1096;
				if (set.Contains("_1099Misc_NEC"))
				{
					// A null flag is written as DBNull.Value so that the column holds a database
					// NULL. The same pattern repeats for every nullable flag below.
					if (dataObject._1099Misc_NEC != null)
					{
						newRow["_1099Misc_NEC"]    = dataObject._1099Misc_NEC;
					}
					else
					{
						newRow["_1099Misc_NEC"] = DBNull.Value;
					}
				}
				if (set.Contains("Select_Payer"))
					newRow["Select_Payer"] =dataObject.Select_Payer;
				if (set.Contains("FILERS_city_"))
					newRow["FILERS_city_"] =dataObject.FILERS_city_;
				if (set.Contains("FILERS_state_"))
					newRow["FILERS_state_"] =dataObject.FILERS_state_;
				if (set.Contains("FILERS_country_"))
					newRow["FILERS_country_"] =dataObject.FILERS_country_;
				if (set.Contains("FILERS_zip_"))
					newRow["FILERS_zip_"] =dataObject.FILERS_zip_;
				if (set.Contains("w_2g_32"))
				{
					if (dataObject.w_2g_32 != null)
					{
						newRow["w_2g_32"]    = dataObject.w_2g_32;
					}
					else
					{
						newRow["w_2g_32"] = DBNull.Value;
					}
				}
				if (set.Contains("_1097_btc_50"))
				{
					if (dataObject._1097_btc_50 != null)
					{
						newRow["_1097_btc_50"]    = dataObject._1097_btc_50;
					}
					else
					{
						newRow["_1097_btc_50"] = DBNull.Value;
					}
				}
				if (set.Contains("_1098_81"))
				{
					if (dataObject._1098_81 != null)
					{
						newRow["_1098_81"]    = dataObject._1098_81;
					}
					else
					{
						newRow["_1098_81"] = DBNull.Value;
					}
				}
				if (set.Contains("_1098_c_78"))
				{
					if (dataObject._1098_c_78 != null)
					{
						newRow["_1098_c_78"]    = dataObject._1098_c_78;
					}
					else
					{
						newRow["_1098_c_78"] = DBNull.Value;
					}
				}
				if (set.Contains("_1098_e_84"))
				{
					if (dataObject._1098_e_84 != null)
					{
						newRow["_1098_e_84"]    = dataObject._1098_e_84;
					}
					else
					{
						newRow["_1098_e_84"] = DBNull.Value;
					}
				}
				if (set.Contains("_1098_f_03"))
				{
					if (dataObject._1098_f_03 != null)
					{
						newRow["_1098_f_03"]    = dataObject._1098_f_03;
					}
					else
					{
						newRow["_1098_f_03"] = DBNull.Value;
					}
				}
				if (set.Contains("_1098_q_74"))
				{
					if (dataObject._1098_q_74 != null)
					{
						newRow["_1098_q_74"]    = dataObject._1098_q_74;
					}
					else
					{
						newRow["_1098_q_74"] = DBNull.Value;
					}
				}
				if (set.Contains("_1098_t_83"))
				{
					if (dataObject._1098_t_83 != null)
					{
						newRow["_1098_t_83"]    = dataObject._1098_t_83;
					}
					else
					{
						newRow["_1098_t_83"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_a_80"))
				{
					if (dataObject._1099_a_80 != null)
					{
						newRow["_1099_a_80"]    = dataObject._1099_a_80;
					}
					else
					{
						newRow["_1099_a_80"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_b_79"))
				{
					if (dataObject._1099_b_79 != null)
					{
						newRow["_1099_b_79"]    = dataObject._1099_b_79;
					}
					else
					{
						newRow["_1099_b_79"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_c_85"))
				{
					if (dataObject._1099_c_85 != null)
					{
						newRow["_1099_c_85"]    = dataObject._1099_c_85;
					}
					else
					{
						newRow["_1099_c_85"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_cap_73"))
				{
					if (dataObject._1099_cap_73 != null)
					{
						newRow["_1099_cap_73"]    = dataObject._1099_cap_73;
					}
					else
					{
						newRow["_1099_cap_73"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_div_91"))
				{
					if (dataObject._1099_div_91 != null)
					{
						newRow["_1099_div_91"]    = dataObject._1099_div_91;
					}
					else
					{
						newRow["_1099_div_91"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_g_86"))
				{
					if (dataObject._1099_g_86 != null)
					{
						newRow["_1099_g_86"]    = dataObject._1099_g_86;
					}
					else
					{
						newRow["_1099_g_86"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_int_92"))
				{
					if (dataObject._1099_int_92 != null)
					{
						newRow["_1099_int_92"]    = dataObject._1099_int_92;
					}
					else
					{
						newRow["_1099_int_92"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_k_10"))
				{
					if (dataObject._1099_k_10 != null)
					{
						newRow["_1099_k_10"]    = dataObject._1099_k_10;
					}
					else
					{
						newRow["_1099_k_10"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_ls_16"))
				{
					if (dataObject._1099_ls_16 != null)
					{
						newRow["_1099_ls_16"]    = dataObject._1099_ls_16;
					}
					else
					{
						newRow["_1099_ls_16"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_ltc_93"))
				{
					if (dataObject._1099_ltc_93 != null)
					{
						newRow["_1099_ltc_93"]    = dataObject._1099_ltc_93;
					}
					else
					{
						newRow["_1099_ltc_93"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_misc_95"))
				{
					if (dataObject._1099_misc_95 != null)
					{
						newRow["_1099_misc_95"]    = dataObject._1099_misc_95;
					}
					else
					{
						newRow["_1099_misc_95"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_nec_71"))
				{
					if (dataObject._1099_nec_71 != null)
					{
						newRow["_1099_nec_71"]    = dataObject._1099_nec_71;
					}
					else
					{
						newRow["_1099_nec_71"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_patr_97"))
				{
					if (dataObject._1099_patr_97 != null)
					{
						newRow["_1099_patr_97"]    = dataObject._1099_patr_97;
					}
					else
					{
						newRow["_1099_patr_97"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_q_31"))
				{
					if (dataObject._1099_q_31 != null)
					{
						newRow["_1099_q_31"]    = dataObject._1099_q_31;
					}
					else
					{
						newRow["_1099_q_31"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_qa_1a"))
				{
					if (dataObject._1099_qa_1a != null)
					{
						newRow["_1099_qa_1a"]    = dataObject._1099_qa_1a;
					}
					else
					{
						newRow["_1099_qa_1a"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_r_98"))
				{
					if (dataObject._1099_r_98 != null)
					{
						newRow["_1099_r_98"]    = dataObject._1099_r_98;
					}
					else
					{
						newRow["_1099_r_98"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_s_75"))
				{
					if (dataObject._1099_s_75 != null)
					{
						newRow["_1099_s_75"]    = dataObject._1099_s_75;
					}
					else
					{
						newRow["_1099_s_75"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_sa_94"))
				{
					if (dataObject._1099_sa_94 != null)
					{
						newRow["_1099_sa_94"]    = dataObject._1099_sa_94;
					}
					else
					{
						newRow["_1099_sa_94"] = DBNull.Value;
					}
				}
				if (set.Contains("_1099_sb_43"))
				{
					if (dataObject._1099_sb_43 != null)
					{
						newRow["_1099_sb_43"]    = dataObject._1099_sb_43;
					}
					else
					{
						newRow["_1099_sb_43"] = DBNull.Value;
					}
				}
				if (set.Contains("_3921_25"))
				{
					if (dataObject._3921_25 != null)
					{
						newRow["_3921_25"]    = dataObject._3921_25;
					}
					else
					{
						newRow["_3921_25"] = DBNull.Value;
					}
				}
				if (set.Contains("_3922_26"))
				{
					if (dataObject._3922_26 != null)
					{
						newRow["_3922_26"]    = dataObject._3922_26;
					}
					else
					{
						newRow["_3922_26"] = DBNull.Value;
					}
				}
				if (set.Contains("_5498_28"))
				{
					if (dataObject._5498_28 != null)
					{
						newRow["_5498_28"]    = dataObject._5498_28;
					}
					else
					{
						newRow["_5498_28"] = DBNull.Value;
					}
				}
				if (set.Contains("_5498_esa_72"))
				{
					if (dataObject._5498_esa_72 != null)
					{
						newRow["_5498_esa_72"]    = dataObject._5498_esa_72;
					}
					else
					{
						newRow["_5498_esa_72"] = DBNull.Value;
					}
				}
				if (set.Contains("_5498_qa_2a"))
				{
					if (dataObject._5498_qa_2a != null)
					{
						newRow["_5498_qa_2a"]    = dataObject._5498_qa_2a;
					}
					else
					{
						newRow["_5498_qa_2a"] = DBNull.Value;
					}
				}
				if (set.Contains("_5498_sa_27"))
				{
					if (dataObject._5498_sa_27 != null)
					{
						newRow["_5498_sa_27"]    = dataObject._5498_sa_27;
					}
					else
					{
						newRow["_5498_sa_27"] = DBNull.Value;
					}
				}
				// This flag is assigned last here but read second in FillObjectFromDataRow. The
				// order does not matter because every value is set by column name.
				if (set.Contains("_1099_oid_96"))
				{
					if (dataObject._1099_oid_96 != null)
					{
						newRow["_1099_oid_96"]    = dataObject._1099_oid_96;
					}
					else
					{
						newRow["_1099_oid_96"] = DBNull.Value;
					}
				}
				// NewRow only creates a detached row. Rows.Add is what puts it into the table sent
				// as @rows.
				returnTable.Rows.Add(newRow);
			}

			return returnTable;
		}

		/// <summary>
		/// Build insert sql
		/// </summary>
		/// <returns>
		/// Insert statement
		/// </returns>
		private string GetInsertSql()
		{
			// Builds INSERT INTO [Forms2020].[1096] (columns) SELECT columns FROM @rows. Both
			// column lists grow in step, so the nth target column takes the nth source column.
			List<string>  columns = GetTableParameterColumnNames("Forms2020", "1096_tbl");
			HashSet<string> set     = new HashSet<string>();
			foreach(var name in columns)
			{
				set.Add(name);
			}

			var selectValue =  $@"INSERT INTO [Forms2020].[1096] (";
			var selectEnd = $@") SELECT ";

			// Id always comes first in both lists. This also guarantees that each list ends in a
			// comma and space for the trim below.
			selectValue += $"[Id], ";
			selectEnd += $"[Id], ";

			if (set.Contains("FILERS_address_1"))
			{
				selectValue += $"[FILERS_address_1], ";
				selectEnd += $"[FILERS_address_1], ";
			}
			if (set.Contains("FILERS_name1"))
			{
				selectValue += $"[FILERS_name1], ";
				selectEnd += $"[FILERS_name1], ";
			}
			if (set.Contains("FILERS_name2"))
			{
				selectValue += $"[FILERS_name2], ";
				selectEnd += $"[FILERS_name2], ";
			}
			if (set.Contains("FILERS_address2"))
			{
				selectValue += $"[FILERS_address2], ";
				selectEnd += $"[FILERS_address2], ";
			}
			if (set.Contains("Employers_contact_person"))
			{
				selectValue += $"[Employers_contact_person], ";
				selectEnd += $"[Employers_contact_person], ";
			}
			if (set.Contains("Telephone_number"))
			{
				selectValue += $"[Telephone_number], ";
				selectEnd += $"[Telephone_number], ";
			}
			if (set.Contains("Email_address"))
			{
				selectValue += $"[Email_address], ";
				selectEnd += $"[Email_address], ";
			}
			if (set.Contains("Fax_number"))
			{
				selectValue += $"[Fax_number], ";
				selectEnd += $"[Fax_number], ";
			}
			if (set.Contains("Employer_Identification_Number"))
			{
				// The _enc column is listed only together with the plain column, which matches how
				// GetDataIntoTableValue fills the pair.
				selectValue += $"[Employer_Identification_Number], ";
				selectEnd += $"[Employer_Identification_Number], ";
				selectValue += $"[Employer_Identification_Number_enc], ";
				selectEnd += $"[Employer_Identification_Number_enc], ";
			}
			if (set.Contains("Social_security_number"))
			{
				selectValue += $"[Social_security_number], ";
				selectEnd += $"[Social_security_number], ";
			}
			if (set.Contains("Total_number_forms"))
			{
				selectValue += $"[Total_number_forms], ";
				selectEnd += $"[Total_number_forms], ";
			}
			if (set.Contains("Federal_tax_withheld"))
			{
				selectValue += $"[Federal_tax_withheld], ";
				selectEnd += $"[Federal_tax_withheld], ";
			}
			if (set.Contains("Total_amount_Form_1096"))
			{
				selectValue += $"[Total_amount_Form_1096], ";
				selectEnd += $"[Total_amount_Form_1096], ";
			}
			if (set.Contains("_1099Misc_NEC"))
			{
				selectValue += $"[_1099Misc_NEC], ";
				selectEnd += $"[_1099Misc_NEC], ";
			}
			if (set.Contains("Select_Payer"))
			{
				selectValue += $"[Select_Payer], ";
				selectEnd += $"[Select_Payer], ";
			}
			if (set.Contains("FILERS_city_"))
			{
				selectValue += $"[FILERS_city_], ";
				selectEnd += $"[FILERS_city_], ";
			}
			if (set.Contains("FILERS_state_"))
			{
				selectValue += $"[FILERS_state_], ";
				selectEnd += $"[FILERS_state_], ";
			}
			if (set.Contains("FILERS_country_"))
			{
				selectValue += $"[FILERS_country_], ";
				selectEnd += $"[FILERS_country_], ";
			}
			if (set.Contains("FILERS_zip_"))
			{
				selectValue += $"[FILERS_zip_], ";
				selectEnd += $"[FILERS_zip_], ";
			}
			if (set.Contains("w_2g_32"))
			{
				selectValue += $"[w_2g_32], ";
				selectEnd += $"[w_2g_32], ";
			}
			if (set.Contains("_1097_btc_50"))
			{
				selectValue += $"[_1097_btc_50], ";
				selectEnd += $"[_1097_btc_50], ";
			}
			if (set.Contains("_1098_81"))
			{
				selectValue += $"[_1098_81], ";
				selectEnd += $"[_1098_81], ";
			}
			if (set.Contains("_1098_c_78"))
			{
				selectValue += $"[_1098_c_78], ";
				selectEnd += $"[_1098_c_78], ";
			}
			if (set.Contains("_1098_e_84"))
			{
				selectValue += $"[_1098_e_84], ";
				selectEnd += $"[_1098_e_84], ";
			}
			if (set.Contains("_1098_f_03"))
			{
				selectValue += $"[_1098_f_03], ";
				selectEnd += $"[_1098_f_03], ";
			}
			if (set.Contains("_1098_q_74"))
			{
				selectValue += $"[_1098_q_74], ";
				selectEnd += $"[_1098_q_74], ";
			}
			if (set.Contains("_1098_t_83"))
			{
				selectValue += $"[_1098_t_83], ";
				selectEnd += $"[_1098_t_83], ";
			}
			if (set.Contains("_1099_a_80"))
			{
				selectValue += $"[_1099_a_80], ";
				selectEnd += $"[_1099_a_80], ";
			}
			if (set.Contains("_1099_b_79"))
			{
				selectValue += $"[_1099_b_79], ";
				selectEnd += $"[_1099_b_79], ";
			}
			if (set.Contains("_1099_c_85"))
			{
				selectValue += $"[_1099_c_85], ";
				selectEnd += $"[_1099_c_85], ";
			}
			if (set.Contains("_1099_cap_73"))
			{
				selectValue += $"[_1099_cap_73], ";
				selectEnd += $"[_1099_cap_73], ";
			}
			if (set.Contains("_1099_div_91"))
			{
				selectValue += $"[_1099_div_91], ";
				selectEnd += $"[_1099_div_91], ";
			}
			if (set.Contains("_1099_g_86"))
			{
				selectValue += $"[_1099_g_86], ";
				selectEnd += $"[_1099_g_86], ";
			}
			if (set.Contains("_1099_int_92"))
			{
				selectValue += $"[_1099_int_92], ";
				selectEnd += $"[_1099_int_92], ";
			}
			if (set.Contains("_1099_k_10"))
			{
				selectValue += $"[_1099_k_10], ";
				selectEnd += $"[_1099_k_10], ";
			}
			if (set.Contains("_1099_ls_16"))
			{
				selectValue += $"[_1099_ls_16], ";
				selectEnd += $"[_1099_ls_16], ";
			}
			if (set.Contains("_1099_ltc_93"))
			{
				selectValue += $"[_1099_ltc_93], ";
				selectEnd += $"[_1099_ltc_93], ";
			}
			if (set.Contains("_1099_misc_95"))
			{
				selectValue += $"[_1099_misc_95], ";
				selectEnd += $"[_1099_misc_95], ";
			}
			if (set.Contains("_1099_nec_71"))
			{
				selectValue += $"[_1099_nec_71], ";
				selectEnd += $"[_1099_nec_71], ";
			}
			if (set.Contains("_1099_patr_97"))
			{
				selectValue += $"[_1099_patr_97], ";
				selectEnd += $"[_1099_patr_97], ";
			}
			if (set.Contains("_1099_q_31"))
			{
				selectValue += $"[_1099_q_31], ";
				selectEnd += $"[_1099_q_31], ";
			}
			if (set.Contains("_1099_qa_1a"))
			{
				selectValue += $"[_1099_qa_1a], ";
				selectEnd += $"[_1099_qa_1a], ";
			}
			if (set.Contains("_1099_r_98"))
			{
				selectValue += $"[_1099_r_98], ";
				selectEnd += $"[_1099_r_98], ";
			}
			if (set.Contains("_1099_s_75"))
			{
				selectValue += $"[_1099_s_75], ";
				selectEnd += $"[_1099_s_75], ";
			}
			if (set.Contains("_1099_sa_94"))
			{
				selectValue += $"[_1099_sa_94], ";
				selectEnd += $"[_1099_sa_94], ";
			}
			if (set.Contains("_1099_sb_43"))
			{
				selectValue += $"[_1099_sb_43], ";
				selectEnd += $"[_1099_sb_43], ";
			}
			if (set.Contains("_3921_25"))
			{
				selectValue += $"[_3921_25], ";
				selectEnd += $"[_3921_25], ";
			}
			if (set.Contains("_3922_26"))
			{
				selectValue += $"[_3922_26], ";
				selectEnd += $"[_3922_26], ";
			}
			if (set.Contains("_5498_28"))
			{
				selectValue += $"[_5498_28], ";
				selectEnd += $"[_5498_28], ";
			}
			if (set.Contains("_5498_esa_72"))
			{
				selectValue += $"[_5498_esa_72], ";
				selectEnd += $"[_5498_esa_72], ";
			}
			if (set.Contains("_5498_qa_2a"))
			{
				selectValue += $"[_5498_qa_2a], ";
				selectEnd += $"[_5498_qa_2a], ";
			}
			if (set.Contains("_5498_sa_27"))
			{
				selectValue += $"[_5498_sa_27], ";
				selectEnd += $"[_5498_sa_27], ";
			}
			if (set.Contains("_1099_oid_96"))
			{
				selectValue += $"[_1099_oid_96], ";
				selectEnd += $"[_1099_oid_96], ";
			}

			// Each list ends with a comma and space, so cutting two characters removes the last
			// separator. For example, with only Id and FILERS_name1 in the type, the result is
			// INSERT INTO [Forms2020].[1096] ([Id], [FILERS_name1]) SELECT [Id], [FILERS_name1]
			// FROM @rows.
			selectValue = selectValue.Substring(0, selectValue.Length - 2);
			selectEnd = selectEnd.Substring(0, selectEnd.Length - 2);

			var sql = selectValue + selectEnd + " FROM @rows";

			return sql;
		}

		/// <summary>
		/// Build update sql
		/// </summary>
		/// <returns>
		/// Update statement
		/// </returns>
		private string GetUpdateSql()
		{
			List<string>  columns = GetTableParameterColumnNames("Forms2020", "1096_tbl");
			HashSet<string> set     = new HashSet<string>();
			foreach(var name in columns)
			{
				set.Add(name);
			}

			// Builds UPDATE a SET a.[col] = b.[col], ... FROM [Forms2020].[1096] a INNER JOIN
			// @rows b ON a.[Id] = b.Id. Id is the join key and never appears in the SET list, so
			// an update cannot change a row's Id.
			var selectValue = $@"UPDATE a SET ";
			var selectEnd   = $@" FROM [Forms2020].[1096] a INNER JOIN @rows b ";
			var joinValue   = $@"ON a.[Id] = b.Id";


			// Every column present in the table type is assigned, so a null property overwrites
			// the stored value with NULL. There is no partial update of selected fields.
			if (set.Contains("FILERS_address_1"))
				selectValue += $"a.[FILERS_address_1] = b.[FILERS_address_1], ";
			if (set.Contains("FILERS_name1"))
				selectValue += $"a.[FILERS_name1] = b.[FILERS_name1], ";
			if (set.Contains("FILERS_name2"))
				selectValue += $"a.[FILERS_name2] = b.[FILERS_name2], ";
			if (set.Contains("FILERS_address2"))
				selectValue += $"a.[FILERS_address2] = b.[FILERS_address2], ";
			if (set.Contains("Employers_contact_person"))
				selectValue += $"a.[Employers_contact_person] = b.[Employers_contact_person], ";
			if (set.Contains("Telephone_number"))
				selectValue += $"a.[Telephone_number] = b.[Telephone_number], ";
			if (set.Contains("Email_address"))
				selectValue += $"a.[Email_address] = b.[Email_address], ";
			if (set.Contains("Fax_number"))
				selectValue += $"a.[Fax_number] = b.[Fax_number], ";
			if (set.Contains("Employer_Identification_Number"))
			{
				// The plain and encrypted columns are updated together, so switching encryption on
				// or off rewrites both columns of each row.
				selectValue += $"a.[Employer_Identification_Number] = b.[Employer_Identification_Number], ";
				selectValue += $"a.[Employer_Identification_Number_enc] = b.[Employer_Identification_Number_enc], ";
			}
			if (set.Contains("Social_security_number"))
				selectValue += $"a.[Social_security_number] = b.[Social_security_number], ";
			if (set.Contains("Total_number_forms"))
				selectValue += $"a.[Total_number_forms] = b.[Total_number_forms], ";
			if (set.Contains("Federal_tax_withheld"))
				selectValue += $"a.[Federal_tax_withheld] = b.[Federal_tax_withheld], ";
			if (set.Contains("Total_amount_Form_1096"))
				selectValue += $"a.[Total_amount_Form_1096] = b.[Total_amount_Form_1096], ";
			if (set.Contains("_1099Misc_NEC"))
				selectValue += $"a.[_1099Misc_NEC] = b.[_1099Misc_NEC], ";
			if (set.Contains("Select_Payer"))
				selectValue += $"a.[Select_Payer] = b.[Select_Payer], ";
			if (set.Contains("FILERS_city_"))
				selectValue += $"a.[FILERS_city_] = b.[FILERS_city_], ";
			if (set.Contains("FILERS_state_"))
				selectValue += $"a.[FILERS_state_] = b.[FILERS_state_], ";
			if (set.Contains("FILERS_country_"))
				selectValue += $"a.[FILERS_country_] = b.[FILERS_country_], ";
			if (set.Contains("FILERS_zip_"))
				selectValue += $"a.[FILERS_zip_] = b.[FILERS_zip_], ";
			if (set.Contains("w_2g_32"))
				selectValue += $"a.[w_2g_32] = b.[w_2g_32], ";
			if (set.Contains("_1097_btc_50"))
				selectValue += $"a.[_1097_btc_50] = b.[_1097_btc_50], ";
			if (set.Contains("_1098_81"))
				selectValue += $"a.[_1098_81] = b.[_1098_81], ";
			if (set.Contains("_1098_c_78"))
				selectValue += $"a.[_1098_c_78] = b.[_1098_c_78], ";
			if (set.Contains("_1098_e_84"))
				selectValue += $"a.[_1098_e_84] = b.[_1098_e_84], ";
			if (set.Contains("_1098_f_03"))
				selectValue += $"a.[_1098_f_03] = b.[_1098_f_03], ";
			if (set.Contains("_1098_q_74"))
				selectValue += $"a.[_1098_q_74] = b.[_1098_q_74], ";
			if (set.Contains("_1098_t_83"))
				selectValue += $"a.[_1098_t_83] = b.[_1098_t_83], ";
			if (set.Contains("_1099_a_80"))
				selectValue += $"a.[_1099_a_80] = b.[_1099_a_80], ";
			if (set.Contains("_1099_b_79"))
				selectValue += $"a.[_1099_b_79] = b.[_1099_b_79], ";
			if (set.Contains("_1099_c_85"))
				selectValue += $"a.[_1099_c_85] = b.[_1099_c_85], ";
			if (set.Contains("_1099_cap_73"))
				selectValue += $"a.[_1099_cap_73] = b.[_1099_cap_73], ";
			if (set.Contains("_1099_div_91"))
				selectValue += $"a.[_1099_div_91] = b.[_1099_div_91], ";
			if (set.Contains("_1099_g_86"))
				selectValue += $"a.[_1099_g_86] = b.[_1099_g_86], ";
			if (set.Contains("_1099_int_92"))
				selectValue += $"a.[_1099_int_92] = b.[_1099_int_92], ";
			if (set.Contains("_1099_k_10"))
				selectValue += $"a.[_1099_k_10] = b.[_1099_k_10], ";
			if (set.Contains("_1099_ls_16"))
				selectValue += $"a.[_1099_ls_16] = b.[_1099_ls_16], ";
			if (set.Contains("_1099_ltc_93"))
				selectValue += $"a.[_1099_ltc_93] = b.[_1099_ltc_93], ";
			if (set.Contains("_1099_misc_95"))
				selectValue += $"a.[_1099_misc_95] = b.[_1099_misc_95], ";
			if (set.Contains("_1099_nec_71"))
				selectValue += $"a.[_1099_nec_71] = b.[_1099_nec_71], ";
			if (set.Contains("_1099_patr_97"))
				selectValue += $"a.[_1099_patr_97] = b.[_1099_patr_97], ";
			if (set.Contains("_1099_q_31"))
				selectValue += $"a.[_1099_q_31] = b.[_1099_q_31], ";
			if (set.Contains("_1099_qa_1a"))
				selectValue += $"a.[_1099_qa_1a] = b.[_1099_qa_1a], ";
			if (set.Contains("_1099_r_98"))
				selectValue += $"a.[_1099_r_98] = b.[_1099_r_98], ";
			if (set.Contains("_1099_s_75"))
				selectValue += $"a.[_1099_s_75] = b.[_1099_s_75], ";
			if (set.Contains("_1099_sa_94"))
				selectValue += $"a.[_1099_sa_94] = b.[_1099_sa_94], ";
			if (set.Contains("_1099_sb_43"))
				selectValue += $"a.[_1099_sb_43] = b.[_1099_sb_43], ";
			if (set.Contains("_3921_25"))
				selectValue += $"a.[_3921_25] = b.[_3921_25], ";
			if (set.Contains("_3922_26"))
				selectValue += $"a.[_3922_26] = b.[_3922_26], ";
			if (set.Contains("_5498_28"))
				selectValue += $"a.[_5498_28] = b.[_5498_28], ";
			if (set.Contains("_5498_esa_72"))
				selectValue += $"a.[_5498_esa_72] = b.[_5498_esa_72], ";
			if (set.Contains("_5498_qa_2a"))
				selectValue += $"a.[_5498_qa_2a] = b.[_5498_qa_2a], ";
			if (set.Contains("_5498_sa_27"))
				selectValue += $"a.[_5498_sa_27] = b.[_5498_sa_27], ";
			if (set.Contains("_1099_oid_96"))
				selectValue += $"a.[_1099_oid_96] = b.[_1099_oid_96], ";

			// Removes the comma and space after the last assignment before the FROM clause is
			// appended.
			selectValue = selectValue.Substring(0, selectValue.Length - 2);

			var sql = selectValue + selectEnd + joinValue;

			return sql;
		}

		/// <summary>
		/// Build select sql
		/// </summary>
		/// <returns>
		/// select statement
		/// </returns>
		private string GetSelectSql()
		{
			// Uses the same cached column list as the other builders, so the selected columns
			// match what FillObjectFromDataRow checks with set.Contains.
			List<string>  columns = GetTableParameterColumnNames("Forms2020", "1096_tbl");
			HashSet<string> set     = new HashSet<string>();
			foreach(var name in columns)
			{
				set.Add(name);
			}

			// Id is selected first because FindDataObjectUsingDataRow reads it from each row to
			// find the matching object.
			var selectValue = $@"SELECT a.[Id], ";
			// The inner join limits results to Ids present in both the table and @rows.
			var selectEnd   = $@" FROM [Forms2020].[1096] a INNER JOIN @rows b ";
			var joinValue   = $@"ON a.[Id] = b.Id";


			if (set.Contains("FILERS_address_1"))
				selectValue += $"a.[FILERS_address_1], ";
			if (set.Contains("FILERS_name1"))
				selectValue += $"a.[FILERS_name1], ";
			if (set.Contains("FILERS_name2"))
				selectValue += $"a.[FILERS_name2], ";
			if (set.Contains("FILERS_address2"))
				selectValue += $"a.[FILERS_address2], ";
			if (set.Contains("Employers_contact_person"))
				selectValue += $"a.[Employers_contact_person], ";
			if (set.Contains("Telephone_number"))
				selectValue += $"a.[Telephone_number], ";
			if (set.Contains("Email_address"))
				selectValue += $"a.[Email_address], ";
			if (set.Contains("Fax_number"))
				selectValue += $"a.[Fax_number], ";
			if (set.Contains("Employer_Identification_Number"))
			{
				selectValue += $"a.[Employer_Identification_Number], ";
				selectValue += $"a.[Employer_Identification_Number_enc], ";
			}
			if (set.Contains("Social_security_number"))
				selectValue += $"a.[Social_security_number], ";
			if (set.Contains("Total_number_forms"))
				selectValue += $"a.[Total_number_forms], ";
			if (set.Contains("Federal_tax_withheld"))
				selectValue += $"a.[Federal_tax_withheld], ";
			if (set.Contains("Total_amount_Form_1096"))
				selectValue += $"a.[Total_amount_Form_1096], ";
			if (set.Contains("_1099Misc_NEC"))
				selectValue += $"a.[_1099Misc_NEC], ";
			if (set.Contains("Select_Payer"))
				selectValue += $"a.[Select_Payer], ";
			if (set.Contains("FILERS_city_"))
				selectValue += $"a.[FILERS_city_], ";
			if (set.Contains("FILERS_state_"))
				selectValue += $"a.[FILERS_state_], ";
			if (set.Contains("FILERS_country_"))
				selectValue += $"a.[FILERS_country_], ";
			if (set.Contains("FILERS_zip_"))
				selectValue += $"a.[FILERS_zip_], ";
			if (set.Contains("w_2g_32"))
				selectValue += $"a.[w_2g_32], ";
			if (set.Contains("_1097_btc_50"))
				selectValue += $"a.[_1097_btc_50], ";
			if (set.Contains("_1098_81"))
				selectValue += $"a.[_1098_81], ";
			if (set.Contains("_1098_c_78"))
				selectValue += $"a.[_1098_c_78], ";
			if (set.Contains("_1098_e_84"))
				selectValue += $"a.[_1098_e_84], ";
			if (set.Contains("_1098_f_03"))
				selectValue += $"a.[_1098_f_03], ";
			if (set.Contains("_1098_q_74"))
				selectValue += $"a.[_1098_q_74], ";
			if (set.Contains("_1098_t_83"))
				selectValue += $"a.[_1098_t_83], ";
			if (set.Contains("_1099_a_80"))
				selectValue += $"a.[_1099_a_80], ";
			if (set.Contains("_1099_b_79"))
				selectValue += $"a.[_1099_b_79], ";
			if (set.Contains("_1099_c_85"))
				selectValue += $"a.[_1099_c_85], ";
			if (set.Contains("_1099_cap_73"))
				selectValue += $"a.[_1099_cap_73], ";
			if (set.Contains("_1099_div_91"))
				selectValue += $"a.[_1099_div_91], ";
			if (set.Contains("_1099_g_86"))
				selectValue += $"a.[_1099_g_86], ";
			if (set.Contains("_1099_int_92"))
				selectValue += $"a.[_1099_int_92], ";
			if (set.Contains("_1099_k_10"))
				selectValue += $"a.[_1099_k_10], ";
			if (set.Contains("_1099_ls_16"))
				selectValue += $"a.[_1099_ls_16], ";
			if (set.Contains("_1099_ltc_93"))
				selectValue += $"a.[_1099_ltc_93], ";
			if (set.Contains("_1099_misc_95"))
				selectValue += $"a.[_1099_misc_95], ";
			if (set.Contains("_1099_nec_71"))
				selectValue += $"a.[_1099_nec_71], ";
			if (set.Contains("_1099_patr_97"))
				selectValue += $"a.[_1099_patr_97], ";
			if (set.Contains("_1099_q_31"))
				selectValue += $"a.[_1099_q_31], ";
			if (set.Contains("_1099_qa_1a"))
				selectValue += $"a.[_1099_qa_1a], ";
			if (set.Contains("_1099_r_98"))
				selectValue += $"a.[_1099_r_98], ";
			if (set.Contains("_1099_s_75"))
				selectValue += $"a.[_1099_s_75], ";
			if (set.Contains("_1099_sa_94"))
				selectValue += $"a.[_1099_sa_94], ";
			if (set.Contains("_1099_sb_43"))
				selectValue += $"a.[_1099_sb_43], ";
			if (set.Contains("_3921_25"))
				selectValue += $"a.[_3921_25], ";
			if (set.Contains("_3922_26"))
				selectValue += $"a.[_3922_26], ";
			if (set.Contains("_5498_28"))
				selectValue += $"a.[_5498_28], ";
			if (set.Contains("_5498_esa_72"))
				selectValue += $"a.[_5498_esa_72], ";
			if (set.Contains("_5498_qa_2a"))
				selectValue += $"a.[_5498_qa_2a], ";
			if (set.Contains("_5498_sa_27"))
				selectValue += $"a.[_5498_sa_27], ";
			if (set.Contains("_1099_oid_96"))
				selectValue += $"a.[_1099_oid_96], ";

			// For example, with only Id and FILERS_name1 in the type, the result is SELECT a.[Id],
			// a.[FILERS_name1] FROM [Forms2020].[1096] a INNER JOIN @rows b ON a.[Id] = b.Id.
			selectValue = selectValue.Substring(0, selectValue.Length - 2);

			var sql = selectValue + selectEnd + joinValue;

			return sql;
		}

		/// <summary>
		/// Build delete sql
		/// </summary>
		/// <returns>
		/// delete statement
		/// </returns>
		private string GetDeleteSql()
		{
			// Delete needs no column list. It removes every table row whose Id appears in @rows,
			// and Ids with no match are ignored.
			string deleteValue = $@"DELETE a ";
			string selectEnd   = $@"FROM [Forms2020].[1096] a INNER JOIN @rows b ";
			string joinValue   = $@"ON a.[Id] = b.Id";

			string sql = deleteValue + selectEnd + joinValue;

			return sql;
		}

		/// <summary>
		/// Get column names from database instead of reflection since database
		/// has changed since reflection type was created.
		/// </summary>
		/// <param name="schemaName"></param>
		/// <param name="tableTypeName"></param>
		/// <returns></returns>
		public List<String> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// Later calls return the cached list without looking at the arguments. Every caller in
			// this class passes the same schema and type name.
			if (_tableColumnNames.Count > 0)
			{
				return _tableColumnNames;
			}

			// Reaching this point requires SetConnection to have been called, since _connection is
			// used here and this public method does not call CheckConnection itself.
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			List<String> list = new List<string>();

			// The catalog query lists the columns of the named table type in column_id order. That
			// is the order in which the type defines them and in which a table-valued parameter's
			// columns are matched.
			string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

			using (SqlCommand cmd = new SqlCommand())
			{
				if (_transaction != null)
				{
					// Enlisting the command keeps this catalog read valid inside the caller's
					// transaction, as with the data commands.
					cmd.Transaction = _transaction;
				}

				cmd.Connection  = _connection;
				cmd.CommandType = CommandType.Text;
				cmd.CommandText = sql;
				// The schema and type names are passed as parameters rather than placed into the
				// SQL text.
				cmd.Parameters.AddWithValue("tableTypeName", tableTypeName);
				cmd.Parameters.AddWithValue("schemaName", schemaName);

				using (SqlDataAdapter dad = new SqlDataAdapter(cmd))
				{
					var ds = new DataSet();
					dad.Fill(ds);
					var dt = ds.Tables[0];
					foreach (DataRow row in dt.Rows)
					{
						// Each name is taken as text from the ColumnName alias in the query.
						list.Add(row["ColumnName"].ToString());
					}
				}
			}

			// If the type is not found the list is empty, so nothing is cached and the next call
			// queries the catalog again.
			_tableColumnNames = list;

			return list;
		}

		#endregion
	}
}
