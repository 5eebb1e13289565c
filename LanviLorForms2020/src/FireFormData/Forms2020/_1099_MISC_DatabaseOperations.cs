/*
 * Moves 1099-MISC records between objects implementing I_1099_MISC and the [Forms2020].[1099-MISC]
 * table. It packs all items into one table-valued parameter, @rows, of type
 * Forms2020.1099-MISC_tbl, and runs a single set-based INSERT, UPDATE, DELETE or SELECT against
 * it. The column list of that table type is read once from the SQL Server catalog and cached
 * statically. That list decides which properties go into the parameter, which columns each
 * statement names and which properties a SELECT writes back. SetConnection must be called before
 * any operation. SetEncryptionMethods decides whether the two TIN values sit in their plain
 * columns or, through the delegates, in matching _enc columns.
 */
using System;
using System.Collections.Generic;
using System.Data;
using FireFormCode;
using System.Data.SqlClient;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace FireFormData.Forms2020
{
	/// <summary>
	/// Tagged with the form type and year and marked as a data-operations class. An instance keeps
	/// its connection, transaction and text delegates between calls, so every operation works
	/// against whatever connection was last set.
	/// </summary>
	[FormType("1099-MISC")]
	[FormYear(2020)]
	[DataOperations]
	public class _1099_MISC_DatabaseOperations : IDatabaseOperations
	{
		/// <summary>
		/// Maps each item's Id to the item itself for the current Select, Update or Delete call.
		/// ExecuteData uses it to send each returned row back to the object that asked for it, and
		/// FillDictionary replaces it on every such call.
		/// </summary>
		private Dictionary<long, I_1099_MISC> _IdDataObjectDict = new Dictionary<long, I_1099_MISC>();
		private Dictionary<Guid, I_1099_MISC> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1099_MISC>();
		/// <summary>
		/// Set only through SetConnection and used by every command built here. It is opened on
		/// demand when found Closed, and no method here closes it.
		/// </summary>
		private SqlConnection _connection;
		/// <summary>
		/// May be null. When present it is attached to every command, the catalog lookup included,
		/// so all statements run inside the caller's transaction.
		/// </summary>
		private SqlTransaction _transaction;
		/// <summary>
		/// Optional text transforms for the two TIN fields: _encrypt is applied while building the
		/// parameter table and _decrypt while reading rows back. Either may be null, and each is
		/// checked on its own.
		/// </summary>
		private Func<string, string> _encrypt;
		private Func<string, string> _decrypt;
		private delegate void SetSqlParameters(SqlParameterCollection parameters, I_1099_MISC data);

        /// <summary>
        /// Stores the pair as given, with no validation. Passing null for either turns that
        /// direction off, so the plain TIN columns are written or read instead.
        /// </summary>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            _encrypt = encrypt;
            _decrypt = decrypt;
        }

        /// <summary>
        /// Copies the connection and transaction out of the wrapper at call time, so later changes
        /// to the wrapper are not seen here. A wrapper whose Connection is null still leaves
        /// CheckConnection failing.
        /// </summary>
        public void SetConnection(IDatabaseConnection connection)
		{
			_connection = connection.Connection;
			_transaction = connection.Transaction;
		}

		/// <summary>
		/// Fills the given objects from the database by Id. The check comes first because building
		/// the SQL may query the catalog through _connection. Only items implementing I_1099_MISC
		/// take part. Their Ids are indexed before the query so each returned row can find its
		/// object, and the objects in the list are changed in place rather than returned new.
		/// </summary>
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetSelectSql();
			// ToDictionary throws on two items with the same Id. This happens outside
			// ExecuteData's try block, so a duplicate surfaces as an exception rather than as a
			// failed result.
			FillDictionary(ChangeListType(dataItems));
			// ChangeListType runs a second time, but its filter yields the same object references.
			// The items ExecuteData fills are therefore the ones indexed just above.
			return ExecuteData(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Adds one table row per I_1099_MISC item, taking each Id from the item itself. No Id map
		/// is built because ExecuteSql reads nothing back.
		/// </summary>
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			// The check precedes GetInsertSql because the first catalog lookup dereferences
			// _connection.
			CheckConnection();
			string sql = GetInsertSql();
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Overwrites every table-type column except Id on stored rows whose Id matches an item.
		/// Items with no matching row change nothing, and the call still reports success.
		/// </summary>
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetUpdateSql();
			// Duplicate Ids make this throw before any SQL runs.
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Removes stored rows whose Id matches any item. As with Update, Ids with no row are
		/// ignored, and duplicate Ids throw here while indexing.
		/// </summary>
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			CheckConnection();
			string sql = GetDeleteSql();
			FillDictionary(ChangeListType(dataItems));
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Keeps only entries whose runtime type implements I_1099_MISC and casts them, silently
		/// dropping all others. A null entry throws when GetType is called on it.
		/// </summary>
		private List<I_1099_MISC> ChangeListType(List<object> objects)
		{
			Type myClassType = typeof(I_1099_MISC);
			List<I_1099_MISC> json = objects.Where(q => myClassType.IsAssignableFrom(q.GetType())).Select(q => (I_1099_MISC)q).ToList();
			return json;
		}

		/// <summary>
		/// Applies the same type filter as ChangeListType but returns the matching items uncast, so
		/// a caller can tell which objects this class will act on. Order is kept, and null entries
		/// throw the same way.
		/// </summary>
		public List<object> ExtractOperableItems(List<object> objects)
		{
			Type type = typeof(I_1099_MISC);
			List<object> newObjects = objects.Where(q => type.IsAssignableFrom(q.GetType())).ToList();
			return newObjects;
		}

		/// <summary>
		/// Guards only _connection. A null _transaction is allowed and means commands run outside a
		/// transaction.
		/// </summary>
		private void CheckConnection()
		{
			if (_connection == null)
			{
				// Thrown rather than returned as a failed DatabaseOperationResult, so callers see
				// it as an exception.
				throw new Exception("SetConnection must be called before other methods");
			}
		}

		/// <summary>
		/// Empties the Id map. FillDictionary then assigns a new dictionary, so the map never
		/// carries entries from an earlier call.
		/// </summary>
		private void ClearDictionaries()
		{
			_IdDataObjectDict.Clear();
		}

		private void FillDictionary(List<I_1099_MISC> dataItems)
		{
			ClearDictionaries();

			// Example: items with Ids 5 and 9 give a map with keys 5 and 9. Items with Ids 5 and 5
			// make ToDictionary throw ArgumentException, and the map stays in its just-cleared
			// state.
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
		}

		private DatabaseOperationResult ExecuteData(List<I_1099_MISC> dataItems, string sql)
		{
			// Only the Closed state triggers Open. The connection is left open afterwards for
			// later calls.
			if (_connection.State == System.Data.ConnectionState.Closed)
			{
				_connection.Open();
			}

			using (SqlCommand objCommand = new SqlCommand())
			{
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command carries that transaction. It is attached whenever
				// one was supplied.
				if (_transaction != null)
				{
					objCommand.Transaction = _transaction;
				}
				objCommand.Connection = _connection;
				objCommand.CommandType = CommandType.Text;
				objCommand.CommandText = sql;
				// Built before the try, so an error while filling the table propagates to the
				// caller instead of becoming a failed result. An example is a column the table
				// type lacks.
				DataTable tvp = GetDataIntoTableValue(dataItems);
				// The TVP is matched to the server type by name. SqlClient maps DataTable columns
				// to the type's columns by position, which is why GetTableParameterColumnNames
				// returns names ordered by column_id.
				SqlParameter parameter = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = tvp,
					TypeName = $"Forms2020.1099-MISC_tbl"
				};
				objCommand.Parameters.Add(parameter);

				try
				{
					// Because the connection is already open, the adapter's Fill runs the command
					// and leaves the connection open.
					using (SqlDataAdapter lda = new SqlDataAdapter(objCommand))
					{
						DataSet lds = new DataSet();
						lda.Fill(lds);
						// The SELECT is the only statement, so the filled DataSet holds exactly
						// one table.
						DataTable ldt = lds.Tables[0];

						foreach (DataRow row in ldt.Rows)
						{
							// Each row carries its stored Id, which is looked up in the map
							// FillDictionary built. A row without an object aborts the loop.
							I_1099_MISC dataObject = FindDataObjectUsingDataRow(row);
							if (dataObject == null)
							{
								// Thrown inside the try, so it becomes a failed result whose
								// exception carries this message.
								throw new Exception("Value not found when mapping results");
							}

							// If two stored rows share an Id, the same object is filled twice and
							// the later row's values win.
							FillObjectFromDataRow(row, dataObject);
						}
					}
					// Zero returned rows, for instance when none of the Ids exists in the table,
					// still counts as success and leaves the objects unchanged.
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception e)
				{
					// The SQL text is returned so a failure can be tied to the statement that ran.
					// On success an empty string is passed instead.
					return new DatabaseOperationResult(false, e, sql);
				}
			}
		}
        
        /// <summary>
        /// Returns the object indexed under the row's Id, or null when there is none. The cast
        /// unboxes straight to long, so the Id must arrive as a bigint value. Any other type, or a
        /// database null, throws InvalidCastException, which ExecuteData catches.
        /// </summary>
        private I_1099_MISC FindDataObjectUsingDataRow(DataRow row)
		{
			long id = (long)row["Id"];
			if (_IdDataObjectDict.ContainsKey(id))
			{
				return _IdDataObjectDict[id];
			}

			return null;
		}

		/// <summary>
		/// Copies each column in the cached table-type list from the row to the object. Properties
		/// with no column in that list keep whatever value the object had. Because the SELECT names
		/// the same list, every checked column is also present in the row. Field&lt;T&gt; turns a
		/// database null into null for the string, decimal? and bool? targets.
		/// </summary>
		private void FillObjectFromDataRow(DataRow row, I_1099_MISC dataObject)
		{
			// The list is cached after the first call, so calling this once per row costs no round
			// trip. The lookup set is rebuilt for every row.
			List<string> parameterNames = GetTableParameterColumnNames("Forms2020", "1099-MISC_tbl");
			HashSet<string> parameterNamesHash = new HashSet<string>();
			foreach (string parameterName in parameterNames)
			{
				parameterNamesHash.Add(parameterName);
			}
			// Id is always written back, overwriting the lookup value with the same number.
			dataObject.Id = (long)row["Id"];
			if (parameterNamesHash.Contains("PAYERS_TIN_"))
			{
                // With a decryptor set, a non-blank plain column wins, and the _enc column is
                // decrypted only otherwise. Rows stored with and without encryption can therefore
                // both be read. Example: an empty plain value with a filled _enc value gives
                // _decrypt of that value, while a plain value of "123" is returned untouched.
                // Without a decryptor, only the plain column is read.
                if(_decrypt != null)
                {
                    if (!string.IsNullOrWhiteSpace(row.Field<string>("PAYERS_TIN_")))
                    {
                        dataObject.PAYERS_TIN_ = row.Field<string>("PAYERS_TIN_");
                    }
                    else
                    {
                        // If the _enc value is also a database null, the result is whatever
                        // _decrypt returns for null.
                        dataObject.PAYERS_TIN_ = _decrypt(row.Field<string>("PAYERS_TIN__enc"));
                    }
                }
                else
                {
                    // Without a decryptor, a row written with encryption yields its empty plain
                    // value, not the stored _enc text.
                    dataObject.PAYERS_TIN_ = row.Field<string>("PAYERS_TIN_");
                }
			}
			if (parameterNamesHash.Contains("PAYERS_name_1_"))
			{
				dataObject.PAYERS_name_1_ = row.Field<string>("PAYERS_name_1_");
			}
			if (parameterNamesHash.Contains("PAYERS_street_address_1_"))
			{
				dataObject.PAYERS_street_address_1_ = row.Field<string>("PAYERS_street_address_1_");
			}
			if (parameterNamesHash.Contains("PAYERS_street_address_2_"))
			{
				dataObject.PAYERS_street_address_2_ = row.Field<string>("PAYERS_street_address_2_");
			}
			if (parameterNamesHash.Contains("PAYERS_city_"))
			{
				dataObject.PAYERS_city_ = row.Field<string>("PAYERS_city_");
			}
			if (parameterNamesHash.Contains("PAYERS_state_"))
			{
				dataObject.PAYERS_state_ = row.Field<string>("PAYERS_state_");
			}
			if (parameterNamesHash.Contains("PAYERS_country_"))
			{
				dataObject.PAYERS_country_ = row.Field<string>("PAYERS_country_");
			}
			if (parameterNamesHash.Contains("PAYERS_postal_code_"))
			{
				dataObject.PAYERS_postal_code_ = row.Field<string>("PAYERS_postal_code_");
			}
			if (parameterNamesHash.Contains("PAYERS_telephone_no_"))
			{
				dataObject.PAYERS_telephone_no_ = row.Field<string>("PAYERS_telephone_no_");
			}
			if (parameterNamesHash.Contains("Payer_email_"))
			{
				dataObject.Payer_email_ = row.Field<string>("Payer_email_");
			}
			// Follows the same plain-first, decrypt-second rule as the payer TIN above.
			if (parameterNamesHash.Contains("RECIPIENTS_TIN_"))
			{
                if (_decrypt != null)
                {
                    if (!string.IsNullOrWhiteSpace(row.Field<string>("RECIPIENTS_TIN_")))
                    {
                        dataObject.RECIPIENTS_TIN_ = row.Field<string>("RECIPIENTS_TIN_");
                    }
                    else
                    {
                        dataObject.RECIPIENTS_TIN_ = _decrypt(row.Field<string>("RECIPIENTS_TIN__enc"));
                    }
                }
                else
                {
                    dataObject.RECIPIENTS_TIN_ = row.Field<string>("RECIPIENTS_TIN_");
                }
			}
			// Plain text columns copy straight across, and a database null becomes a null string.
			if (parameterNamesHash.Contains("RECIPIENTS_name_1_"))
			{
				dataObject.RECIPIENTS_name_1_ = row.Field<string>("RECIPIENTS_name_1_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_name_2_"))
			{
				dataObject.RECIPIENTS_name_2_ = row.Field<string>("RECIPIENTS_name_2_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_1_"))
			{
				dataObject.RECIPIENTS_street_address_1_ = row.Field<string>("RECIPIENTS_street_address_1_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_2_"))
			{
				dataObject.RECIPIENTS_street_address_2_ = row.Field<string>("RECIPIENTS_street_address_2_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_city_"))
			{
				dataObject.RECIPIENTS_city_ = row.Field<string>("RECIPIENTS_city_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_state_"))
			{
				dataObject.RECIPIENTS_state_ = row.Field<string>("RECIPIENTS_state_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_country_"))
			{
				dataObject.RECIPIENTS_country_ = row.Field<string>("RECIPIENTS_country_");
			}
			if (parameterNamesHash.Contains("RECIPIENTS_postal_code_"))
			{
				dataObject.RECIPIENTS_postal_code_ = row.Field<string>("RECIPIENTS_postal_code_");
			}
			if (parameterNamesHash.Contains("Recipient_email_"))
			{
				dataObject.Recipient_email_ = row.Field<string>("Recipient_email_");
			}
			if (parameterNamesHash.Contains("Recipient_phone_"))
			{
				dataObject.Recipient_phone_ = row.Field<string>("Recipient_phone_");
			}
			// Money fields are read as decimal?, so a database null becomes null rather than zero.
			if (parameterNamesHash.Contains("Rents_"))
			{
				dataObject.Rents_ = row.Field<decimal?>("Rents_");
			}
			if (parameterNamesHash.Contains("Royalties_"))
			{
				dataObject.Royalties_ = row.Field<decimal?>("Royalties_");
			}
			if (parameterNamesHash.Contains("Other_income_"))
			{
				dataObject.Other_income_ = row.Field<decimal?>("Other_income_");
			}
			if (parameterNamesHash.Contains("Federal_tax_withheld_"))
			{
				dataObject.Federal_tax_withheld_ = row.Field<decimal?>("Federal_tax_withheld_");
			}
			if (parameterNamesHash.Contains("Fishing_boat_proceeds_"))
			{
				dataObject.Fishing_boat_proceeds_ = row.Field<decimal?>("Fishing_boat_proceeds_");
			}
			if (parameterNamesHash.Contains("Medical_and_health_"))
			{
				dataObject.Medical_and_health_ = row.Field<decimal?>("Medical_and_health_");
			}
			// Flag fields are read as bool?, so a null stays null and is not treated as false.
			if (parameterNamesHash.Contains("Payer_made_direct_"))
			{
				dataObject.Payer_made_direct_ = row.Field<bool?>("Payer_made_direct_");
			}
			if (parameterNamesHash.Contains("Substitute_payments_"))
			{
				dataObject.Substitute_payments_ = row.Field<decimal?>("Substitute_payments_");
			}
			if (parameterNamesHash.Contains("Crop_insurance_proceeds_"))
			{
				dataObject.Crop_insurance_proceeds_ = row.Field<decimal?>("Crop_insurance_proceeds_");
			}
			if (parameterNamesHash.Contains("Gross_proceeds_paid_"))
			{
				dataObject.Gross_proceeds_paid_ = row.Field<decimal?>("Gross_proceeds_paid_");
			}
			if (parameterNamesHash.Contains("Section_409A_deferrals_"))
			{
				dataObject.Section_409A_deferrals_ = row.Field<decimal?>("Section_409A_deferrals_");
			}
			if (parameterNamesHash.Contains("Excess_golden_parachute_"))
			{
				dataObject.Excess_golden_parachute_ = row.Field<decimal?>("Excess_golden_parachute_");
			}
			if (parameterNamesHash.Contains("Nonqualified_deferred_compensation_"))
			{
				dataObject.Nonqualified_deferred_compensation_ = row.Field<decimal?>("Nonqualified_deferred_compensation_");
			}
			// The state block repeats for slots A and B. Each slot has a filing flag, withheld
			// tax, state, state number and income.
			if (parameterNamesHash.Contains("State_filing_a_"))
			{
				dataObject.State_filing_a_ = row.Field<bool?>("State_filing_a_");
			}
			if (parameterNamesHash.Contains("State_tax_withheld_A_"))
			{
				dataObject.State_tax_withheld_A_ = row.Field<decimal?>("State_tax_withheld_A_");
			}
			if (parameterNamesHash.Contains("StatePayers_state_a1_"))
			{
				dataObject.StatePayers_state_a1_ = row.Field<string>("StatePayers_state_a1_");
			}
			if (parameterNamesHash.Contains("StatePayers_state_no_A_"))
			{
				dataObject.StatePayers_state_no_A_ = row.Field<string>("StatePayers_state_no_A_");
			}
			if (parameterNamesHash.Contains("State_income_A_"))
			{
				dataObject.State_income_A_ = row.Field<decimal?>("State_income_A_");
			}
			if (parameterNamesHash.Contains("State_filing_b_"))
			{
				dataObject.State_filing_b_ = row.Field<bool?>("State_filing_b_");
			}
			if (parameterNamesHash.Contains("State_tax_withheld_B_"))
			{
				dataObject.State_tax_withheld_B_ = row.Field<decimal?>("State_tax_withheld_B_");
			}
			if (parameterNamesHash.Contains("StatePayers_state_b1_"))
			{
				dataObject.StatePayers_state_b1_ = row.Field<string>("StatePayers_state_b1_");
			}
			if (parameterNamesHash.Contains("StatePayers_state_no_B_"))
			{
				dataObject.StatePayers_state_no_B_ = row.Field<string>("StatePayers_state_no_B_");
			}
			if (parameterNamesHash.Contains("State_income_B_"))
			{
				dataObject.State_income_B_ = row.Field<decimal?>("State_income_B_");
			}
			if (parameterNamesHash.Contains("Account_number_"))
			{
				dataObject.Account_number_ = row.Field<string>("Account_number_");
			}
			if (parameterNamesHash.Contains("FATCA_filing_requirement_"))
			{
				dataObject.FATCA_filing_requirement_ = row.Field<bool?>("FATCA_filing_requirement_");
			}
			if (parameterNamesHash.Contains("_2nd_TIN_not_"))
			{
				dataObject._2nd_TIN_not_ = row.Field<bool?>("_2nd_TIN_not_");
			}
			if (parameterNamesHash.Contains("CORRECTED_"))
			{
				dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
			}
			if (parameterNamesHash.Contains("VOID_"))
			{
				dataObject.VOID_ = row.Field<bool?>("VOID_");
			}
		}

		private DatabaseOperationResult ExecuteSql(List<I_1099_MISC> dataItems, string sql)
		{
			// Follows the same open-on-Closed rule as ExecuteData. The connection may already be
			// open from the column lookup the SQL builder made.
			if (_connection.State == System.Data.ConnectionState.Closed)
			{
				_connection.Open();
			}

			using (SqlCommand objCommand = new SqlCommand())
			{
				if (_transaction != null)
				{
					objCommand.Transaction = _transaction;
				}
				objCommand.Connection = _connection;
				objCommand.CommandType = CommandType.Text;
				objCommand.CommandText = sql;
				DataTable tvp = GetDataIntoTableValue(dataItems);
				// Uses the same structured parameter as ExecuteData, and every statement built
				// here refers to it as @rows.
				SqlParameter parameter = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = tvp,
					TypeName = $"Forms2020.1099-MISC_tbl"
				};				
				objCommand.Parameters.Add(parameter);
				
				try
				{
					// Any exception from the client or the server during execution is returned as
					// a failed result along with the SQL.
					objCommand.ExecuteNonQuery();
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception e)
				{
					return new DatabaseOperationResult(false, e, sql);
				}
			}
		}
		/// <summary>
		/// Builds the table-valued parameter, with one column per table-type column in catalog
		/// order and one row per item. Columns added by name alone are string columns, so every
		/// value, numbers and flags included, travels as text and is converted by the server. A
		/// column in the type with no branch below is left unset in every row.
		/// </summary>
		private DataTable GetDataIntoTableValue(List<I_1099_MISC> dataItems)
		{
			DataTable dt = new DataTable();
			InvariantText.Attach(dt);
			// Uses the cached list, so the table has exactly the columns the SQL builders saw.
			List<string> parameterNames = GetTableParameterColumnNames("Forms2020", "1099-MISC_tbl");
			HashSet<string> parameterNamesHash = new HashSet<string>();
			foreach(string name in parameterNames)
			{
				// Columns are added in column_id order, which is what lines each DataTable column
				// up with its table-type column by position.
				dt.Columns.Add(name);
				// The set mirrors the list for the per-property checks that follow.
				parameterNamesHash.Add(name);
			}

			// Each item becomes one row. Ids are not checked here, so duplicate Ids reach the
			// server on Insert.
			foreach (I_1099_MISC data in dataItems)
			{
				var row = dt.NewRow();
				// Written unconditionally, so the table type must have an Id column or the indexer
				// throws ArgumentException.
				row["Id"] = data.Id;
                // The branch order here does not matter, because each value is placed by column
                // name and the column order was fixed above.
                if (parameterNamesHash.Contains("PAYERS_street_address_2_"))
                {
					row["PAYERS_street_address_2_"] = data.PAYERS_street_address_2_;
                }
                if (parameterNamesHash.Contains("PAYERS_street_address_1_"))
                {
					row["PAYERS_street_address_1_"] = data.PAYERS_street_address_1_;
                }
                if (parameterNamesHash.Contains("State_tax_withheld_A_"))
                {
					// Decimal values are assigned to a string column, so their text form is what
					// the server receives and converts.
					row["State_tax_withheld_A_"] = data.State_tax_withheld_A_;
                }
                if (parameterNamesHash.Contains("Recipient_phone_"))
                {
					row["Recipient_phone_"] = data.Recipient_phone_;
                }
                if (parameterNamesHash.Contains("Recipient_email_"))
                {
					row["Recipient_email_"] = data.Recipient_email_;
                }
                if (parameterNamesHash.Contains("State_income_B_"))
                {
					row["State_income_B_"] = data.State_income_B_;
                }
                if (parameterNamesHash.Contains("State_income_A_"))
                {
					row["State_income_A_"] = data.State_income_A_;
                }
                if (parameterNamesHash.Contains("StatePayers_state_no_B_"))
                {
					row["StatePayers_state_no_B_"] = data.StatePayers_state_no_B_;
                }
                if (parameterNamesHash.Contains("StatePayers_state_b1_"))
                {
					row["StatePayers_state_b1_"] = data.StatePayers_state_b1_;
                }
                if (parameterNamesHash.Contains("StatePayers_state_no_A_"))
                {
					row["StatePayers_state_no_A_"] = data.StatePayers_state_no_A_;
                }
                if (parameterNamesHash.Contains("StatePayers_state_a1_"))
                {
					row["StatePayers_state_a1_"] = data.StatePayers_state_a1_;
                }
                if (parameterNamesHash.Contains("State_tax_withheld_B_"))
                {
					row["State_tax_withheld_B_"] = data.State_tax_withheld_B_;
                }
                if (parameterNamesHash.Contains("Nonqualified_deferred_compensation_"))
                {
					row["Nonqualified_deferred_compensation_"] = data.Nonqualified_deferred_compensation_;
                }
                if (parameterNamesHash.Contains("Excess_golden_parachute_"))
                {
					row["Excess_golden_parachute_"] = data.Excess_golden_parachute_;
                }
                if (parameterNamesHash.Contains("Section_409A_deferrals_"))
                {
					row["Section_409A_deferrals_"] = data.Section_409A_deferrals_;
                }
                if (parameterNamesHash.Contains("Gross_proceeds_paid_"))
                {
					row["Gross_proceeds_paid_"] = data.Gross_proceeds_paid_;
                }
                if (parameterNamesHash.Contains("Substitute_payments_"))
                {
					row["Substitute_payments_"] = data.Substitute_payments_;
                }
                if (parameterNamesHash.Contains("Crop_insurance_proceeds_"))
                {
					row["Crop_insurance_proceeds_"] = data.Crop_insurance_proceeds_;
                }
                if (parameterNamesHash.Contains("Payer_made_direct_"))
                {
					// Flags are also stored as text in the string column and converted on the
					// server.
					row["Payer_made_direct_"] = data.Payer_made_direct_;
                }
                if (parameterNamesHash.Contains("FATCA_filing_requirement_"))
                {
					row["FATCA_filing_requirement_"] = data.FATCA_filing_requirement_;
                }
                if (parameterNamesHash.Contains("_2nd_TIN_not_"))
                {
					row["_2nd_TIN_not_"] = data._2nd_TIN_not_;
                }
                if (parameterNamesHash.Contains("Account_number_"))
                {
					row["Account_number_"] = data.Account_number_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_postal_code_"))
                {
					row["RECIPIENTS_postal_code_"] = data.RECIPIENTS_postal_code_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_country_"))
                {
					row["RECIPIENTS_country_"] = data.RECIPIENTS_country_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_state_"))
                {
					row["RECIPIENTS_state_"] = data.RECIPIENTS_state_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_city_"))
                {
					row["RECIPIENTS_city_"] = data.RECIPIENTS_city_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_street_address_2_"))
                {
					row["RECIPIENTS_street_address_2_"] = data.RECIPIENTS_street_address_2_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_street_address_1_"))
                {
					row["RECIPIENTS_street_address_1_"] = data.RECIPIENTS_street_address_1_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_name_2_"))
                {
					row["RECIPIENTS_name_2_"] = data.RECIPIENTS_name_2_;
                }
                if (parameterNamesHash.Contains("RECIPIENTS_name_1_"))
                {
					row["RECIPIENTS_name_1_"] = data.RECIPIENTS_name_1_;
                }
                if (parameterNamesHash.Contains("Medical_and_health_"))
                {
					row["Medical_and_health_"] = data.Medical_and_health_;
                }
                if (parameterNamesHash.Contains("Fishing_boat_proceeds_"))
                {
					row["Fishing_boat_proceeds_"] = data.Fishing_boat_proceeds_;
                }
                // With an encryptor, the plain column gets an empty string and the _enc column
                // gets the encrypted TIN. Without one, the plain column holds the TIN and _enc is
                // empty. Both columns are written either way, so the table type needs
                // RECIPIENTS_TIN__enc whenever it has RECIPIENTS_TIN_.
                if (parameterNamesHash.Contains("RECIPIENTS_TIN_"))
                {
                    if (_encrypt != null)
                    {
						row["RECIPIENTS_TIN_"] = string.Empty;
                        row["RECIPIENTS_TIN__enc"] = _encrypt(data.RECIPIENTS_TIN_);
                    }
                    else
                    {
                        row["RECIPIENTS_TIN_"] = data.RECIPIENTS_TIN_;
                        row["RECIPIENTS_TIN__enc"] = string.Empty;
                    }
                }
                // Uses the same split as the recipient TIN. FillObjectFromDataRow reverses it by
                // preferring a non-blank plain value.
                if (parameterNamesHash.Contains("PAYERS_TIN_"))
                {
                    if (_encrypt != null)
                    {
                        row["PAYERS_TIN_"] = string.Empty;
                        row["PAYERS_TIN__enc"] = _encrypt(data.PAYERS_TIN_);
                    }
                    else
                    {
                        row["PAYERS_TIN_"] = data.PAYERS_TIN_;
                        row["PAYERS_TIN__enc"] = string.Empty;
                    }
                }
                if (parameterNamesHash.Contains("Federal_tax_withheld_"))
                {
					row["Federal_tax_withheld_"] = data.Federal_tax_withheld_;
                }
                if (parameterNamesHash.Contains("Other_income_"))
                {
					row["Other_income_"] = data.Other_income_;
                }
                if (parameterNamesHash.Contains("PAYERS_telephone_no_"))
                {
					row["PAYERS_telephone_no_"] = data.PAYERS_telephone_no_;
                }
                if (parameterNamesHash.Contains("PAYERS_postal_code_"))
                {
					row["PAYERS_postal_code_"] = data.PAYERS_postal_code_;
                }
                if (parameterNamesHash.Contains("PAYERS_country_"))
                {
					row["PAYERS_country_"] = data.PAYERS_country_;
                }
                if (parameterNamesHash.Contains("PAYERS_state_"))
                {
					row["PAYERS_state_"] = data.PAYERS_state_;
                }
                if (parameterNamesHash.Contains("PAYERS_city_"))
                {
					row["PAYERS_city_"] = data.PAYERS_city_;
                }
                if (parameterNamesHash.Contains("Royalties_"))
                {
					row["Royalties_"] = data.Royalties_;
                }
                if (parameterNamesHash.Contains("Rents_"))
                {
					row["Rents_"] = data.Rents_;
                }
                if (parameterNamesHash.Contains("PAYERS_name_1_"))
                {
					row["PAYERS_name_1_"] = data.PAYERS_name_1_;
                }
                // CORRECTED_ and VOID_ write DBNull.Value explicitly when the flag has no value,
                // so an unset flag reaches the server as NULL.
                if (parameterNamesHash.Contains("CORRECTED_"))
                {
                    if (data.CORRECTED_.HasValue)
                    {
						row["CORRECTED_"] = data.CORRECTED_;
                    }
                    else
                    {
						row["CORRECTED_"] = DBNull.Value;
                    }
                }
                if (parameterNamesHash.Contains("VOID_"))
                {
                    if (data.VOID_.HasValue)
                    {
						row["VOID_"] = data.VOID_;
                    }
                    else
                    {
						row["VOID_"] = DBNull.Value;
                    }
                }
                if (parameterNamesHash.Contains("Payer_email_"))
                {
					row["Payer_email_"] = data.Payer_email_;
                }
                if (parameterNamesHash.Contains("State_filing_b_"))
                {
					row["State_filing_b_"] = data.State_filing_b_;
                }
                if (parameterNamesHash.Contains("State_filing_a_"))
                {
					row["State_filing_a_"] = data.State_filing_a_;
                }

				// Rows are added in list order. An empty list yields a table with columns but no
				// rows.
				dt.Rows.Add(row);
			}
			return dt;
		}

		private string GetInsertSql()
		{
			List<string> parameterNames = GetTableParameterColumnNames("Forms2020", "1099-MISC_tbl");
			HashSet<string> parameterNamesHash = new HashSet<string>();
			foreach (string parameterName in parameterNames)
			{
				parameterNamesHash.Add(parameterName);
			}
			string sql1 = $"INSERT INTO [Forms2020].[1099-MISC] (";
			string sql2 = ") SELECT ";
			// Id values are taken from the items. Adding Id first also guarantees each list has at
			// least one entry for the trim below.
			sql1 += $"[Id], ";
			sql2 += $"[Id], ";
			// Every optional column is added only when the table type has it. The target table
			// must have a column of each such name, since the same name is used on both sides.
			if (parameterNamesHash.Contains("PAYERS_street_address_2_"))
            {
				sql1 += $"[PAYERS_street_address_2_], ";
				sql2 += $"[PAYERS_street_address_2_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_street_address_1_"))
            {
				sql1 += $"[PAYERS_street_address_1_], ";
				sql2 += $"[PAYERS_street_address_1_], ";
            }
			if (parameterNamesHash.Contains("State_tax_withheld_A_"))
            {
				sql1 += $"[State_tax_withheld_A_], ";
				sql2 += $"[State_tax_withheld_A_], ";
            }
			if (parameterNamesHash.Contains("Recipient_phone_"))
            {
				sql1 += $"[Recipient_phone_], ";
				sql2 += $"[Recipient_phone_], ";
            }
			if (parameterNamesHash.Contains("Recipient_email_"))
            {
				sql1 += $"[Recipient_email_], ";
				sql2 += $"[Recipient_email_], ";
            }
			if (parameterNamesHash.Contains("State_income_B_"))
            {
				sql1 += $"[State_income_B_], ";
				sql2 += $"[State_income_B_], ";
            }
			if (parameterNamesHash.Contains("State_income_A_"))
            {
				sql1 += $"[State_income_A_], ";
				sql2 += $"[State_income_A_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_no_B_"))
            {
				sql1 += $"[StatePayers_state_no_B_], ";
				sql2 += $"[StatePayers_state_no_B_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_b1_"))
            {
				sql1 += $"[StatePayers_state_b1_], ";
				sql2 += $"[StatePayers_state_b1_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_no_A_"))
            {
				sql1 += $"[StatePayers_state_no_A_], ";
				sql2 += $"[StatePayers_state_no_A_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_a1_"))
            {
				sql1 += $"[StatePayers_state_a1_], ";
				sql2 += $"[StatePayers_state_a1_], ";
            }
			if (parameterNamesHash.Contains("State_tax_withheld_B_"))
            {
				sql1 += $"[State_tax_withheld_B_], ";
				sql2 += $"[State_tax_withheld_B_], ";
            }
			if (parameterNamesHash.Contains("Nonqualified_deferred_compensation_"))
            {
				sql1 += $"[Nonqualified_deferred_compensation_], ";
				sql2 += $"[Nonqualified_deferred_compensation_], ";
            }
			if (parameterNamesHash.Contains("Excess_golden_parachute_"))
            {
				sql1 += $"[Excess_golden_parachute_], ";
				sql2 += $"[Excess_golden_parachute_], ";
            }
			if (parameterNamesHash.Contains("Section_409A_deferrals_"))
            {
				sql1 += $"[Section_409A_deferrals_], ";
				sql2 += $"[Section_409A_deferrals_], ";
            }
			if (parameterNamesHash.Contains("Gross_proceeds_paid_"))
            {
				sql1 += $"[Gross_proceeds_paid_], ";
				sql2 += $"[Gross_proceeds_paid_], ";
            }
			if (parameterNamesHash.Contains("Substitute_payments_"))
            {
				sql1 += $"[Substitute_payments_], ";
				sql2 += $"[Substitute_payments_], ";
            }
			if (parameterNamesHash.Contains("Crop_insurance_proceeds_"))
            {
				sql1 += $"[Crop_insurance_proceeds_], ";
				sql2 += $"[Crop_insurance_proceeds_], ";
            }
			if (parameterNamesHash.Contains("Payer_made_direct_"))
            {
				sql1 += $"[Payer_made_direct_], ";
				sql2 += $"[Payer_made_direct_], ";
            }
			if (parameterNamesHash.Contains("FATCA_filing_requirement_"))
            {
				sql1 += $"[FATCA_filing_requirement_], ";
				sql2 += $"[FATCA_filing_requirement_], ";
            }
			if (parameterNamesHash.Contains("_2nd_TIN_not_"))
            {
				sql1 += $"[_2nd_TIN_not_], ";
				sql2 += $"[_2nd_TIN_not_], ";
            }
			if (parameterNamesHash.Contains("Account_number_"))
            {
				sql1 += $"[Account_number_], ";
				sql2 += $"[Account_number_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_postal_code_"))
            {
				sql1 += $"[RECIPIENTS_postal_code_], ";
				sql2 += $"[RECIPIENTS_postal_code_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_country_"))
            {
				sql1 += $"[RECIPIENTS_country_], ";
				sql2 += $"[RECIPIENTS_country_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_state_"))
            {
				sql1 += $"[RECIPIENTS_state_], ";
				sql2 += $"[RECIPIENTS_state_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_city_"))
            {
				sql1 += $"[RECIPIENTS_city_], ";
				sql2 += $"[RECIPIENTS_city_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_2_"))
            {
				sql1 += $"[RECIPIENTS_street_address_2_], ";
				sql2 += $"[RECIPIENTS_street_address_2_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_1_"))
            {
				sql1 += $"[RECIPIENTS_street_address_1_], ";
				sql2 += $"[RECIPIENTS_street_address_1_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_name_2_"))
            {
				sql1 += $"[RECIPIENTS_name_2_], ";
				sql2 += $"[RECIPIENTS_name_2_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_name_1_"))
            {
				sql1 += $"[RECIPIENTS_name_1_], ";
				sql2 += $"[RECIPIENTS_name_1_], ";
            }
			if (parameterNamesHash.Contains("Medical_and_health_"))
            {
				sql1 += $"[Medical_and_health_], ";
				sql2 += $"[Medical_and_health_], ";
            }
			if (parameterNamesHash.Contains("Fishing_boat_proceeds_"))
            {
				sql1 += $"[Fishing_boat_proceeds_], ";
				sql2 += $"[Fishing_boat_proceeds_], ";
            }
			// A TIN column brings its _enc partner along, matching what GetDataIntoTableValue
			// writes.
			if (parameterNamesHash.Contains("RECIPIENTS_TIN_"))
            {
				sql1 += $"[RECIPIENTS_TIN_], ";
				sql2 += $"[RECIPIENTS_TIN_], ";
				sql1 += $"[RECIPIENTS_TIN__enc], ";
				sql2 += $"[RECIPIENTS_TIN__enc], ";
            }
			if (parameterNamesHash.Contains("PAYERS_TIN_"))
            {
				sql1 += $"[PAYERS_TIN_], ";
				sql2 += $"[PAYERS_TIN_], ";
				sql1 += $"[PAYERS_TIN__enc], ";
				sql2 += $"[PAYERS_TIN__enc], ";
            }
			if (parameterNamesHash.Contains("Federal_tax_withheld_"))
            {
				sql1 += $"[Federal_tax_withheld_], ";
				sql2 += $"[Federal_tax_withheld_], ";
            }
			if (parameterNamesHash.Contains("Other_income_"))
            {
				sql1 += $"[Other_income_], ";
				sql2 += $"[Other_income_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_telephone_no_"))
            {
				sql1 += $"[PAYERS_telephone_no_], ";
				sql2 += $"[PAYERS_telephone_no_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_postal_code_"))
            {
				sql1 += $"[PAYERS_postal_code_], ";
				sql2 += $"[PAYERS_postal_code_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_country_"))
            {
				sql1 += $"[PAYERS_country_], ";
				sql2 += $"[PAYERS_country_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_state_"))
            {
				sql1 += $"[PAYERS_state_], ";
				sql2 += $"[PAYERS_state_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_city_"))
            {
				sql1 += $"[PAYERS_city_], ";
				sql2 += $"[PAYERS_city_], ";
            }
			if (parameterNamesHash.Contains("Royalties_"))
            {
				sql1 += $"[Royalties_], ";
				sql2 += $"[Royalties_], ";
            }
			if (parameterNamesHash.Contains("Rents_"))
            {
				sql1 += $"[Rents_], ";
				sql2 += $"[Rents_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_name_1_"))
            {
				sql1 += $"[PAYERS_name_1_], ";
				sql2 += $"[PAYERS_name_1_], ";
            }
			if (parameterNamesHash.Contains("CORRECTED_"))
            {
				sql1 += $"[CORRECTED_], ";
				sql2 += $"[CORRECTED_], ";
            }
			if (parameterNamesHash.Contains("VOID_"))
            {
				sql1 += $"[VOID_], ";
				sql2 += $"[VOID_], ";
            }
			if (parameterNamesHash.Contains("Payer_email_"))
            {
				sql1 += $"[Payer_email_], ";
				sql2 += $"[Payer_email_], ";
            }
			if (parameterNamesHash.Contains("State_filing_b_"))
            {
				sql1 += $"[State_filing_b_], ";
				sql2 += $"[State_filing_b_], ";
            }
			if (parameterNamesHash.Contains("State_filing_a_"))
            {
				sql1 += $"[State_filing_a_], ";
				sql2 += $"[State_filing_a_], ";
            }
			// Each entry ends with ", ", so cutting two characters drops the trailing separator
			// from both lists.
			sql1 = sql1.Substring(0, sql1.Length - 2);
			sql2 = sql2.Substring(0, sql2.Length - 2);
			// Column names on the SELECT side are unqualified because it reads only from the
			// parameter.
			string sql = sql1 + sql2 + " FROM @rows";
			return sql;
		}

		private string GetUpdateSql()
		{
			List<string> parameterNames = GetTableParameterColumnNames("Forms2020", "1099-MISC_tbl");
			HashSet<string> parameterNamesHash = new HashSet<string>();
			foreach (string parameterName in parameterNames)
			{
				parameterNamesHash.Add(parameterName);
			}
			string sql1 = $"UPDATE a SET ";
			// The alias a lets the UPDATE target and the join name the stored table only once.
			string sql2 = $" FROM [Forms2020].[1099-MISC] a INNER JOIN @rows b ";
			string sql3 = $"ON a.[Id] = b.Id";
			// Each present column becomes one assignment, and absent ones leave the stored value
			// alone.
			if (parameterNamesHash.Contains("PAYERS_street_address_2_"))
            {
				sql1 += $"a.[PAYERS_street_address_2_] = b.[PAYERS_street_address_2_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_street_address_1_"))
            {
				sql1 += $"a.[PAYERS_street_address_1_] = b.[PAYERS_street_address_1_], ";
            }
			if (parameterNamesHash.Contains("State_tax_withheld_A_"))
            {
				sql1 += $"a.[State_tax_withheld_A_] = b.[State_tax_withheld_A_], ";
            }
			if (parameterNamesHash.Contains("Recipient_phone_"))
            {
				sql1 += $"a.[Recipient_phone_] = b.[Recipient_phone_], ";
            }
			if (parameterNamesHash.Contains("Recipient_email_"))
            {
				sql1 += $"a.[Recipient_email_] = b.[Recipient_email_], ";
            }
			if (parameterNamesHash.Contains("State_income_B_"))
            {
				sql1 += $"a.[State_income_B_] = b.[State_income_B_], ";
            }
			if (parameterNamesHash.Contains("State_income_A_"))
            {
				sql1 += $"a.[State_income_A_] = b.[State_income_A_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_no_B_"))
            {
				sql1 += $"a.[StatePayers_state_no_B_] = b.[StatePayers_state_no_B_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_b1_"))
            {
				sql1 += $"a.[StatePayers_state_b1_] = b.[StatePayers_state_b1_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_no_A_"))
            {
				sql1 += $"a.[StatePayers_state_no_A_] = b.[StatePayers_state_no_A_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_a1_"))
            {
				sql1 += $"a.[StatePayers_state_a1_] = b.[StatePayers_state_a1_], ";
            }
			if (parameterNamesHash.Contains("State_tax_withheld_B_"))
            {
				sql1 += $"a.[State_tax_withheld_B_] = b.[State_tax_withheld_B_], ";
            }
			if (parameterNamesHash.Contains("Nonqualified_deferred_compensation_"))
            {
				sql1 += $"a.[Nonqualified_deferred_compensation_] = b.[Nonqualified_deferred_compensation_], ";
            }
			if (parameterNamesHash.Contains("Excess_golden_parachute_"))
            {
				sql1 += $"a.[Excess_golden_parachute_] = b.[Excess_golden_parachute_], ";
            }
			if (parameterNamesHash.Contains("Section_409A_deferrals_"))
            {
				sql1 += $"a.[Section_409A_deferrals_] = b.[Section_409A_deferrals_], ";
            }
			if (parameterNamesHash.Contains("Gross_proceeds_paid_"))
            {
				sql1 += $"a.[Gross_proceeds_paid_] = b.[Gross_proceeds_paid_], ";
            }
			if (parameterNamesHash.Contains("Substitute_payments_"))
            {
				sql1 += $"a.[Substitute_payments_] = b.[Substitute_payments_], ";
            }
			if (parameterNamesHash.Contains("Crop_insurance_proceeds_"))
            {
				sql1 += $"a.[Crop_insurance_proceeds_] = b.[Crop_insurance_proceeds_], ";
            }
			if (parameterNamesHash.Contains("Payer_made_direct_"))
            {
				sql1 += $"a.[Payer_made_direct_] = b.[Payer_made_direct_], ";
            }
			if (parameterNamesHash.Contains("FATCA_filing_requirement_"))
            {
				sql1 += $"a.[FATCA_filing_requirement_] = b.[FATCA_filing_requirement_], ";
            }
			if (parameterNamesHash.Contains("_2nd_TIN_not_"))
            {
				sql1 += $"a.[_2nd_TIN_not_] = b.[_2nd_TIN_not_], ";
            }
			if (parameterNamesHash.Contains("Account_number_"))
            {
				sql1 += $"a.[Account_number_] = b.[Account_number_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_postal_code_"))
            {
				sql1 += $"a.[RECIPIENTS_postal_code_] = b.[RECIPIENTS_postal_code_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_country_"))
            {
				sql1 += $"a.[RECIPIENTS_country_] = b.[RECIPIENTS_country_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_state_"))
            {
				sql1 += $"a.[RECIPIENTS_state_] = b.[RECIPIENTS_state_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_city_"))
            {
				sql1 += $"a.[RECIPIENTS_city_] = b.[RECIPIENTS_city_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_2_"))
            {
				sql1 += $"a.[RECIPIENTS_street_address_2_] = b.[RECIPIENTS_street_address_2_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_1_"))
            {
				sql1 += $"a.[RECIPIENTS_street_address_1_] = b.[RECIPIENTS_street_address_1_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_name_2_"))
            {
				sql1 += $"a.[RECIPIENTS_name_2_] = b.[RECIPIENTS_name_2_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_name_1_"))
            {
				sql1 += $"a.[RECIPIENTS_name_1_] = b.[RECIPIENTS_name_1_], ";
            }
			if (parameterNamesHash.Contains("Medical_and_health_"))
            {
				sql1 += $"a.[Medical_and_health_] = b.[Medical_and_health_], ";
            }
			if (parameterNamesHash.Contains("Fishing_boat_proceeds_"))
            {
				sql1 += $"a.[Fishing_boat_proceeds_] = b.[Fishing_boat_proceeds_], ";
            }
			// Both TIN columns are assigned, so turning encryption on or off moves the value
			// between the two columns of the pair on the next update.
			if (parameterNamesHash.Contains("RECIPIENTS_TIN_"))
            {
				sql1 += $"a.[RECIPIENTS_TIN_] = b.[RECIPIENTS_TIN_], ";
				sql1 += $"a.[RECIPIENTS_TIN__enc] = b.[RECIPIENTS_TIN__enc], ";
            }
			if (parameterNamesHash.Contains("PAYERS_TIN_"))
            {
				sql1 += $"a.[PAYERS_TIN_] = b.[PAYERS_TIN_], ";
				sql1 += $"a.[PAYERS_TIN__enc] = b.[PAYERS_TIN__enc], ";
            }
			if (parameterNamesHash.Contains("Federal_tax_withheld_"))
            {
				sql1 += $"a.[Federal_tax_withheld_] = b.[Federal_tax_withheld_], ";
            }
			if (parameterNamesHash.Contains("Other_income_"))
            {
				sql1 += $"a.[Other_income_] = b.[Other_income_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_telephone_no_"))
            {
				sql1 += $"a.[PAYERS_telephone_no_] = b.[PAYERS_telephone_no_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_postal_code_"))
            {
				sql1 += $"a.[PAYERS_postal_code_] = b.[PAYERS_postal_code_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_country_"))
            {
				sql1 += $"a.[PAYERS_country_] = b.[PAYERS_country_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_state_"))
            {
				sql1 += $"a.[PAYERS_state_] = b.[PAYERS_state_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_city_"))
            {
				sql1 += $"a.[PAYERS_city_] = b.[PAYERS_city_], ";
            }
			if (parameterNamesHash.Contains("Royalties_"))
            {
				sql1 += $"a.[Royalties_] = b.[Royalties_], ";
            }
			if (parameterNamesHash.Contains("Rents_"))
            {
				sql1 += $"a.[Rents_] = b.[Rents_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_name_1_"))
            {
				sql1 += $"a.[PAYERS_name_1_] = b.[PAYERS_name_1_], ";
            }
			if (parameterNamesHash.Contains("CORRECTED_"))
            {
				sql1 += $"a.[CORRECTED_] = b.[CORRECTED_], ";
            }
			if (parameterNamesHash.Contains("VOID_"))
            {
				sql1 += $"a.[VOID_] = b.[VOID_], ";
            }
			if (parameterNamesHash.Contains("Payer_email_"))
            {
				sql1 += $"a.[Payer_email_] = b.[Payer_email_], ";
            }
			if (parameterNamesHash.Contains("State_filing_b_"))
            {
				sql1 += $"a.[State_filing_b_] = b.[State_filing_b_], ";
            }
			if (parameterNamesHash.Contains("State_filing_a_"))
            {
				sql1 += $"a.[State_filing_a_] = b.[State_filing_a_], ";
            }
			// Drops the last ", ". The SET list relies on at least one non-Id column being present
			// in the type.
			sql1 = sql1.Substring(0, sql1.Length - 2);
			string sql = sql1 + sql2 + sql3;
			return sql;
		}

		private string GetSelectSql()
		{
			List<string> parameterNames = GetTableParameterColumnNames("Forms2020", "1099-MISC_tbl");
			HashSet<string> parameterNamesHash = new HashSet<string>();
			foreach (string parameterName in parameterNames)
			{
				parameterNamesHash.Add(parameterName);
			}
			// Id is listed first and always, because FindDataObjectUsingDataRow needs it on every
			// row.
			string sql1 = $"SELECT a.[Id], ";
			string sql2 = $" FROM [Forms2020].[1099-MISC] a INNER JOIN @rows b ";
			string sql3 = $"ON a.[Id] = b.Id";
			// Each present column is selected from the stored row a, never from @rows b.
			if (parameterNamesHash.Contains("PAYERS_street_address_2_"))
            {
				sql1 += $"a.[PAYERS_street_address_2_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_street_address_1_"))
            {
				sql1 += $"a.[PAYERS_street_address_1_], ";
            }
			if (parameterNamesHash.Contains("State_tax_withheld_A_"))
            {
				sql1 += $"a.[State_tax_withheld_A_], ";
            }
			if (parameterNamesHash.Contains("Recipient_phone_"))
            {
				sql1 += $"a.[Recipient_phone_], ";
            }
			if (parameterNamesHash.Contains("Recipient_email_"))
            {
				sql1 += $"a.[Recipient_email_], ";
            }
			if (parameterNamesHash.Contains("State_income_B_"))
            {
				sql1 += $"a.[State_income_B_], ";
            }
			if (parameterNamesHash.Contains("State_income_A_"))
            {
				sql1 += $"a.[State_income_A_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_no_B_"))
            {
				sql1 += $"a.[StatePayers_state_no_B_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_b1_"))
            {
				sql1 += $"a.[StatePayers_state_b1_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_no_A_"))
            {
				sql1 += $"a.[StatePayers_state_no_A_], ";
            }
			if (parameterNamesHash.Contains("StatePayers_state_a1_"))
            {
				sql1 += $"a.[StatePayers_state_a1_], ";
            }
			if (parameterNamesHash.Contains("State_tax_withheld_B_"))
            {
				sql1 += $"a.[State_tax_withheld_B_], ";
            }
			if (parameterNamesHash.Contains("Nonqualified_deferred_compensation_"))
            {
				sql1 += $"a.[Nonqualified_deferred_compensation_], ";
            }
			if (parameterNamesHash.Contains("Excess_golden_parachute_"))
            {
				sql1 += $"a.[Excess_golden_parachute_], ";
            }
			if (parameterNamesHash.Contains("Section_409A_deferrals_"))
            {
				sql1 += $"a.[Section_409A_deferrals_], ";
            }
			if (parameterNamesHash.Contains("Gross_proceeds_paid_"))
            {
				sql1 += $"a.[Gross_proceeds_paid_], ";
            }
			if (parameterNamesHash.Contains("Substitute_payments_"))
            {
				sql1 += $"a.[Substitute_payments_], ";
            }
			if (parameterNamesHash.Contains("Crop_insurance_proceeds_"))
            {
				sql1 += $"a.[Crop_insurance_proceeds_], ";
            }
			if (parameterNamesHash.Contains("Payer_made_direct_"))
            {
				sql1 += $"a.[Payer_made_direct_], ";
            }
			if (parameterNamesHash.Contains("FATCA_filing_requirement_"))
            {
				sql1 += $"a.[FATCA_filing_requirement_], ";
            }
			if (parameterNamesHash.Contains("_2nd_TIN_not_"))
            {
				sql1 += $"a.[_2nd_TIN_not_], ";
            }
			if (parameterNamesHash.Contains("Account_number_"))
            {
				sql1 += $"a.[Account_number_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_postal_code_"))
            {
				sql1 += $"a.[RECIPIENTS_postal_code_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_country_"))
            {
				sql1 += $"a.[RECIPIENTS_country_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_state_"))
            {
				sql1 += $"a.[RECIPIENTS_state_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_city_"))
            {
				sql1 += $"a.[RECIPIENTS_city_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_2_"))
            {
				sql1 += $"a.[RECIPIENTS_street_address_2_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_street_address_1_"))
            {
				sql1 += $"a.[RECIPIENTS_street_address_1_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_name_2_"))
            {
				sql1 += $"a.[RECIPIENTS_name_2_], ";
            }
			if (parameterNamesHash.Contains("RECIPIENTS_name_1_"))
            {
				sql1 += $"a.[RECIPIENTS_name_1_], ";
            }
			if (parameterNamesHash.Contains("Medical_and_health_"))
            {
				sql1 += $"a.[Medical_and_health_], ";
            }
			if (parameterNamesHash.Contains("Fishing_boat_proceeds_"))
            {
				sql1 += $"a.[Fishing_boat_proceeds_], ";
            }
			// Both TIN columns are fetched so the reader can choose between the plain and the
			// encrypted value.
			if (parameterNamesHash.Contains("RECIPIENTS_TIN_"))
            {
				sql1 += $"a.[RECIPIENTS_TIN_], ";
				sql1 += $"a.[RECIPIENTS_TIN__enc], ";
            }
			if (parameterNamesHash.Contains("PAYERS_TIN_"))
            {
				sql1 += $"a.[PAYERS_TIN_], ";
				sql1 += $"a.[PAYERS_TIN__enc], ";
            }
			if (parameterNamesHash.Contains("Federal_tax_withheld_"))
            {
				sql1 += $"a.[Federal_tax_withheld_], ";
            }
			if (parameterNamesHash.Contains("Other_income_"))
            {
				sql1 += $"a.[Other_income_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_telephone_no_"))
            {
				sql1 += $"a.[PAYERS_telephone_no_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_postal_code_"))
            {
				sql1 += $"a.[PAYERS_postal_code_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_country_"))
            {
				sql1 += $"a.[PAYERS_country_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_state_"))
            {
				sql1 += $"a.[PAYERS_state_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_city_"))
            {
				sql1 += $"a.[PAYERS_city_], ";
            }
			if (parameterNamesHash.Contains("Royalties_"))
            {
				sql1 += $"a.[Royalties_], ";
            }
			if (parameterNamesHash.Contains("Rents_"))
            {
				sql1 += $"a.[Rents_], ";
            }
			if (parameterNamesHash.Contains("PAYERS_name_1_"))
            {
				sql1 += $"a.[PAYERS_name_1_], ";
            }
			if (parameterNamesHash.Contains("CORRECTED_"))
            {
				sql1 += $"a.[CORRECTED_], ";
            }
			if (parameterNamesHash.Contains("VOID_"))
            {
				sql1 += $"a.[VOID_], ";
            }
			if (parameterNamesHash.Contains("Payer_email_"))
            {
				sql1 += $"a.[Payer_email_], ";
            }
			if (parameterNamesHash.Contains("State_filing_b_"))
            {
				sql1 += $"a.[State_filing_b_], ";
            }
			if (parameterNamesHash.Contains("State_filing_a_"))
            {
				sql1 += $"a.[State_filing_a_], ";
            }
			sql1 = sql1.Substring(0, sql1.Length - 2);
			string sql = sql1 + sql2 + sql3;
			return sql;
		}

		private string GetDeleteSql()
		{
			// DELETE a with a join removes rows only from the aliased table, never from @rows.
			string sql1 = $"DELETE a ";
			string sql2 = $"FROM [Forms2020].[1099-MISC] a INNER JOIN @rows b ";
			string sql3 = $"ON a.[Id] = b.Id";
			// Example result: DELETE a FROM [Forms2020].[1099-MISC] a INNER JOIN @rows b ON a.[Id]
			// = b.Id.
			string sql = sql1 + sql2 + sql3;
			return sql;
		}

		/// <summary>
		/// Static, so the first successful lookup is shared by every instance and kept for the life
		/// of the process.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();
		/// <summary>
		/// Returns the table type's column names in column_id order. Once the cache is filled the
		/// arguments are ignored, and any later call gets the first list whatever schema or type
		/// name it passes. A lookup that finds no columns leaves the cache empty, so the catalog is
		/// queried again next time. The first call needs _connection set, since this method does
		/// not call CheckConnection.
		/// </summary>
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// A count above zero is the only cache test, and there is no per-name key.
			if (_tableColumnNames.Count > 0)
			{
				return _tableColumnNames;
			}

			// Opened here because this can be the first call to touch the connection. The SQL
			// builders reach it before ExecuteData or ExecuteSql open anything.
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			List<string> columnNames = new List<string>();

			// Joins the table type to its columns through type_table_object_id and to its schema
			// for the name filter. Ordering by column_id gives the declared column order that the
			// parameter table depends on.
			string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

			using (SqlCommand objCommand = new SqlCommand())
			{
				// Joins the current transaction as the data commands do, so the lookup can run on
				// a connection that has a pending transaction.
				if (_transaction != null)
				{
					objCommand.Transaction = _transaction;
				}
				objCommand.Connection = _connection;
				objCommand.CommandType = CommandType.Text;
				objCommand.CommandText = sql;

				// The schema and type names are passed as parameters, not spliced into the text.
				objCommand.Parameters.AddWithValue("tableTypeName", tableTypeName);
				objCommand.Parameters.AddWithValue("schemaName", schemaName);

				using (SqlDataAdapter lda = new SqlDataAdapter(objCommand))
				{
					DataSet lds = new DataSet();
					lda.Fill(lds);
					DataTable ldt = lds.Tables[0];

					// Each result row holds one column name, read as text.
					foreach (DataRow row in ldt.Rows)
					{
						columnNames.Add(row["ColumnName"].ToString());
					}
				}
			}

			// The cache is set only after the query completes, so an exception during the lookup
			// leaves it as it was.
			_tableColumnNames = columnNames;
			return columnNames;
		}
	}
}
