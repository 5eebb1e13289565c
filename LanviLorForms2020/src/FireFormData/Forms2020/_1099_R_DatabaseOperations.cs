using FireFormInterfaces;
using FireFormInterfaces.Forms2020;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

namespace FireFormData.Forms2020
{
	/// <summary>
	/// These attributes tie this class to the 1099-R form for 2020 and mark it as a data operations
	/// handler.
	/// </summary>
	[FormTypeAttribute("1099-R")]
	[FormYearAttribute(2020)]
	[DataOperations]
	public class _1099_R_DatabaseOperations : IDatabaseOperations
	{
		/// <summary>
		/// Shared by all instances and all connections. GetTableParameterColumnNames fills it and
		/// never clears it, so a change to the table type is not seen until the process restarts.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();

		private Dictionary<Int64, I_1099_R> _IdDataObjectDict = new Dictionary<Int64, I_1099_R>();
        private Dictionary<Guid, I_1099_R> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1099_R>();
		private SqlConnection _connection;
		private SqlTransaction _transaction;
        private Func<string, string> _encrypt;
        private Func<string, string> _decrypt;

        private delegate void SetSqlParameters(SqlParameterCollection parameters, I_1099_R data);

        /// <summary>
        /// Either function may be null. A null encrypt function stores TINs as plain text, and a
        /// null decrypt function reads only the plain column.
        /// </summary>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            _encrypt = encrypt;
            _decrypt = decrypt;
        }

        /// <summary>
        /// Give the database operations object the connection it should use
        /// </summary>
        /// <param name="connection"></param>
        public void SetConnection(IDatabaseConnection connection)
        {
			// Both values are read once here, so a transaction begun on the supplied connection
			// after this call is not seen.
			_connection = connection.Connection;
			_transaction = connection.Transaction;
		}

		/// <summary>
		/// Perform a select operation
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns></returns>
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			this.CheckConnection();
			string sql = GetSelectSql();

            // The Id lookup must be filled before ExecuteData runs, because every returned row is
            // matched back to its object through it.
            FillDictionary(ChangeListType(dataItems));
            return this.ExecuteData(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Perform an insert operation
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns></returns>
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			this.CheckConnection();
			string sql = GetInsertSql();

			// Insert needs no Id lookup, since nothing is read back. Id values come from the
			// objects themselves.
			return this.ExecuteSql(ChangeListType(dataItems), sql);
        }

		/// <summary>
		/// Perform an update operation
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns></returns>
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			this.CheckConnection();
			string sql = GetUpdateSql();

            // Each call to ChangeListType filters the original list again and builds a new list of
            // the same objects.
            FillDictionary(ChangeListType(dataItems));
            return this.ExecuteSql(ChangeListType(dataItems), sql);
        }

		/// <summary>
		/// Perform a delete operation
		/// </summary>
		/// <param name="dataItems"></param>
		/// <returns></returns>
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			this.CheckConnection();
			string sql = GetDeleteSql();

            // Duplicate Ids make this throw before the delete runs.
            FillDictionary(ChangeListType(dataItems));
            return this.ExecuteSql(ChangeListType(dataItems), sql);
        }

        private List<I_1099_R> ChangeListType(List<object> objects)
        {
            //Get type
            var type = typeof(I_1099_R);

            //Getting list
            var newList = objects
                 .Where(q => type.IsAssignableFrom(q.GetType()))
                 .Select(q => (I_1099_R)q)
                 .ToList()
                 ;

            //Returning list
            return newList;
        }

        /// <summary>
        /// Uses the same filter as ChangeListType but keeps the items typed as object, so the
        /// caller gets back only the items this class will act on.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            //Get type
            var type = typeof(I_1099_R);

            //Getting list
            var newList = objects
                .Where(q => type.IsAssignableFrom(q.GetType()))
                .ToList<object>()
                ;

            //Returning list
            return newList;
        }

        /// <summary>
        /// This checks only that SetConnection was called. Whether the connection is open is
        /// handled later, just before each command runs.
        /// </summary>
        private void CheckConnection()
		{
			if (_connection != null)
			{
				return;
			}

			//If you're here, whoever called this wasn't nice
			throw new Exception("SetConnection must be called before other methods");
		}

		/// <summary>
		/// Only the Id lookup is cleared here.
		/// </summary>
		private void ClearDictionaries()
		{
			_IdDataObjectDict.Clear();
		}

		private void FillDictionary(List<I_1099_R> dataItems)
        {
            ClearDictionaries();

			// ToDictionary throws on a duplicate Id. This runs outside any try, so the exception
			// reaches the caller instead of becoming a failed result. The old dictionary has
			// already been cleared by then.
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
		}

		private DatabaseOperationResult ExecuteData(List<I_1099_R> dataItems, string sql)
		{
			//Open connection if it's closed because you need it open
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			using (SqlCommand command = new SqlCommand())
			{
				// When the connection has a pending transaction, SqlClient requires each command
				// to be enlisted in it. This attaches the one passed through SetConnection.
				if (_transaction != null)
				{
					command.Transaction = _transaction;
				}

				command.Connection = _connection;
				command.CommandType = CommandType.Text;
				command.CommandText = sql;

				//Add parameter
				var table = GetDataIntoTableValue(dataItems);
				// The type name must name the same schema and type that
				// GetTableParameterColumnNames is asked for, or the columns built here will not
				// match what the server expects.
				SqlParameter rowsParameter = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = table,
					TypeName = "Forms2020.1099-R_tbl"
				};

				command.Parameters.Add(rowsParameter);

				// Any failure in the query or the mapping is returned as a failed result carrying
				// the exception and the SQL text instead of being thrown.
				try
				{
					using (SqlDataAdapter da = new SqlDataAdapter(command))
					{
						DataSet ds = new DataSet();
						da.Fill(ds);
						// Each command here issues a single statement, so only the first result
						// table is read.
						var dataTable = ds.Tables[0]; //Get the first table, since there should only be one anyways
						foreach (DataRow row in dataTable.Rows)
						{
							// The lookup fails only for an Id that was not in the list passed to
							// Select. Objects mapped before the failing row keep their new values,
							// because nothing is rolled back on the objects.
							var dataObject = FindDataObjectUsingDataRow(row);
							if (dataObject == null)
							{
								throw new Exception("Value not found when mapping results");
							}
							FillObjectFromDataRow(row, dataObject);
						}
					}

					// On success the SQL text is left empty. It is returned only with a failure,
					// for diagnosis.
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception error)
				{
					return new DatabaseOperationResult(false, error, sql);
				}
			}
		}

		private I_1099_R FindDataObjectUsingDataRow(DataRow row)
		{
			//There's gotta be an Id
			long Id = (long)row["Id"];
			// The cast unboxes, so the Id column must come back as bigint. An int column would
			// throw InvalidCastException here.
			if (_IdDataObjectDict.ContainsKey(Id))
			{
				return _IdDataObjectDict[Id];
			}

			return null;
		}

		private void FillObjectFromDataRow(DataRow row, I_1099_R dataObject)
		{
			// Called once per result row, but after the first call this returns the static cached
			// list without touching the database.
			var parameterColumns = GetTableParameterColumnNames("Forms2020", "1099-R_tbl");

			HashSet<string> columnSet = new HashSet<string>();
			foreach (var column in parameterColumns)
			{
				columnSet.Add(column);
			}

			// Id is copied back before any other column, regardless of the declared columns.
			dataObject.Id = (long)row["Id"];
			// With a decrypt function set, a non-blank plain value wins and only a blank one falls
			// back to decrypting the _enc column. Rows saved without encryption therefore still
			// load. Without a decrypt function the _enc column is never read, so a row saved
			// encrypted loads with the empty plain value. Whitespace counts as blank.
			if (columnSet.Contains("PAYERS_TIN_")) {
                if (this._decrypt != null) {
 // The same column is read twice, once for the blank test and once for the value.
 if (!string.IsNullOrWhiteSpace(row.Field<string>("PAYERS_TIN_"))) {
                        dataObject.PAYERS_TIN_ = row.Field<string>("PAYERS_TIN_");
                    }
                    else {
                        // The decrypt function gets whatever the _enc column holds, which can be
                        // null or empty.
                        dataObject.PAYERS_TIN_ = this._decrypt(row.Field<string>("PAYERS_TIN__enc"));
                    }
               }
                else {
                    dataObject.PAYERS_TIN_ = row.Field<string>("PAYERS_TIN_");
                }
}
			if (columnSet.Contains("PAYERS_name_1_")) dataObject.PAYERS_name_1_ = row.Field<string>("PAYERS_name_1_");
			if (columnSet.Contains("PAYERS_street_address_1_")) dataObject.PAYERS_street_address_1_ = row.Field<string>("PAYERS_street_address_1_");
			if (columnSet.Contains("PAYERS_street_address_2_")) dataObject.PAYERS_street_address_2_ = row.Field<string>("PAYERS_street_address_2_");
			if (columnSet.Contains("PAYERS_city_")) dataObject.PAYERS_city_ = row.Field<string>("PAYERS_city_");
			if (columnSet.Contains("PAYERS_state_")) dataObject.PAYERS_state_ = row.Field<string>("PAYERS_state_");
			if (columnSet.Contains("PAYERS_country_")) dataObject.PAYERS_country_ = row.Field<string>("PAYERS_country_");
			if (columnSet.Contains("PAYERS_postal_code_")) dataObject.PAYERS_postal_code_ = row.Field<string>("PAYERS_postal_code_");
			if (columnSet.Contains("PAYERS_telephone_no_")) dataObject.PAYERS_telephone_no_ = row.Field<string>("PAYERS_telephone_no_");
			if (columnSet.Contains("Payers_email_")) dataObject.Payers_email_ = row.Field<string>("Payers_email_");
			if (columnSet.Contains("RECIPIENTS_TIN_")) {
                if (this._decrypt != null) {
 if (!string.IsNullOrWhiteSpace(row.Field<string>("RECIPIENTS_TIN_"))) {
                        dataObject.RECIPIENTS_TIN_ = row.Field<string>("RECIPIENTS_TIN_");
                    }
                    else {
                        dataObject.RECIPIENTS_TIN_ = this._decrypt(row.Field<string>("RECIPIENTS_TIN__enc"));
                    }
               }
                else {
                    dataObject.RECIPIENTS_TIN_ = row.Field<string>("RECIPIENTS_TIN_");
                }
}
			if (columnSet.Contains("RECIPIENTS_first_name_")) dataObject.RECIPIENTS_first_name_ = row.Field<string>("RECIPIENTS_first_name_");
			if (columnSet.Contains("RECIPIENTS_last_name_")) dataObject.RECIPIENTS_last_name_ = row.Field<string>("RECIPIENTS_last_name_");
			if (columnSet.Contains("RECIPIENTS_street_address_1_")) dataObject.RECIPIENTS_street_address_1_ = row.Field<string>("RECIPIENTS_street_address_1_");
			if (columnSet.Contains("RECIPIENTS_street_address_2_")) dataObject.RECIPIENTS_street_address_2_ = row.Field<string>("RECIPIENTS_street_address_2_");
			if (columnSet.Contains("RECIPIENTS_city_")) dataObject.RECIPIENTS_city_ = row.Field<string>("RECIPIENTS_city_");
			if (columnSet.Contains("RECIPIENTS_state_")) dataObject.RECIPIENTS_state_ = row.Field<string>("RECIPIENTS_state_");
			if (columnSet.Contains("RECIPIENTS_country_")) dataObject.RECIPIENTS_country_ = row.Field<string>("RECIPIENTS_country_");
			if (columnSet.Contains("RECIPIENTS_ZIP_")) dataObject.RECIPIENTS_ZIP_ = row.Field<string>("RECIPIENTS_ZIP_");
			if (columnSet.Contains("Recipient_email_")) dataObject.Recipient_email_ = row.Field<string>("Recipient_email_");
			if (columnSet.Contains("Recipient_phone_")) dataObject.Recipient_phone_ = row.Field<string>("Recipient_phone_");
			// Field<T> unboxes, so each database column must have exactly the type named here, for
			// example decimal for decimal? and int for int?. DBNull comes back as null.
			if (columnSet.Contains("Gross_distribution_")) dataObject.Gross_distribution_ = row.Field<decimal?>("Gross_distribution_");
			if (columnSet.Contains("Taxable_amount_")) dataObject.Taxable_amount_ = row.Field<decimal?>("Taxable_amount_");
			if (columnSet.Contains("Taxable_amount_notDetermined_")) dataObject.Taxable_amount_notDetermined_ = row.Field<bool?>("Taxable_amount_notDetermined_");
			if (columnSet.Contains("Total_distribution_")) dataObject.Total_distribution_ = row.Field<bool?>("Total_distribution_");
			if (columnSet.Contains("Capital_gain_")) dataObject.Capital_gain_ = row.Field<decimal?>("Capital_gain_");
			if (columnSet.Contains("Federal_income_")) dataObject.Federal_income_ = row.Field<decimal?>("Federal_income_");
			if (columnSet.Contains("Employee_contributions_")) dataObject.Employee_contributions_ = row.Field<decimal?>("Employee_contributions_");
			if (columnSet.Contains("Net_unrealized_appreciation_")) dataObject.Net_unrealized_appreciation_ = row.Field<decimal?>("Net_unrealized_appreciation_");
			if (columnSet.Contains("Distribution_codes1_")) dataObject.Distribution_codes1_ = row.Field<string>("Distribution_codes1_");
			if (columnSet.Contains("IRA_SEP_Simple_")) dataObject.IRA_SEP_Simple_ = row.Field<bool?>("IRA_SEP_Simple_");
			if (columnSet.Contains("Other_")) dataObject.Other_ = row.Field<decimal?>("Other_");
			if (columnSet.Contains("Other_percentage_")) dataObject.Other_percentage_ = row.Field<int?>("Other_percentage_");
			if (columnSet.Contains("Percentage_of_distribution_")) dataObject.Percentage_of_distribution_ = row.Field<int?>("Percentage_of_distribution_");
			if (columnSet.Contains("Total_employee_contributions_")) dataObject.Total_employee_contributions_ = row.Field<decimal?>("Total_employee_contributions_");
			if (columnSet.Contains("Amt_allocable_IRR_")) dataObject.Amt_allocable_IRR_ = row.Field<decimal?>("Amt_allocable_IRR_");
			if (columnSet.Contains("_1styear_desig_RothContrib_")) dataObject._1styear_desig_RothContrib_ = row.Field<int?>("_1styear_desig_RothContrib_");
			if (columnSet.Contains("FATCA_filiing_requirement_")) dataObject.FATCA_filiing_requirement_ = row.Field<bool?>("FATCA_filiing_requirement_");
			if (columnSet.Contains("Date_of_PMT_")) dataObject.Date_of_PMT_ = row.Field<DateTime?>("Date_of_PMT_");
			if (columnSet.Contains("State_tax_withheld_a_")) dataObject.State_tax_withheld_a_ = row.Field<decimal?>("State_tax_withheld_a_");
			if (columnSet.Contains("State_ID_a_")) dataObject.State_ID_a_ = row.Field<string>("State_ID_a_");
			if (columnSet.Contains("State_No_a_")) dataObject.State_No_a_ = row.Field<string>("State_No_a_");
			if (columnSet.Contains("State_distribution_a_")) dataObject.State_distribution_a_ = row.Field<decimal?>("State_distribution_a_");
			if (columnSet.Contains("State_tax_withheld_b_")) dataObject.State_tax_withheld_b_ = row.Field<decimal?>("State_tax_withheld_b_");
			if (columnSet.Contains("State_ID_b_")) dataObject.State_ID_b_ = row.Field<string>("State_ID_b_");
			if (columnSet.Contains("State_No_b_")) dataObject.State_No_b_ = row.Field<string>("State_No_b_");
			if (columnSet.Contains("State_distribution_b_")) dataObject.State_distribution_b_ = row.Field<decimal?>("State_distribution_b_");
			if (columnSet.Contains("Local_tax_withheld_a_")) dataObject.Local_tax_withheld_a_ = row.Field<decimal?>("Local_tax_withheld_a_");
			if (columnSet.Contains("name_of_locality_a_")) dataObject.name_of_locality_a_ = row.Field<string>("name_of_locality_a_");
			if (columnSet.Contains("local_distribution_a_")) dataObject.local_distribution_a_ = row.Field<decimal?>("local_distribution_a_");
			if (columnSet.Contains("Local_tax_withheld_b_")) dataObject.Local_tax_withheld_b_ = row.Field<decimal?>("Local_tax_withheld_b_");
			if (columnSet.Contains("name_of_locality_b_")) dataObject.name_of_locality_b_ = row.Field<string>("name_of_locality_b_");
			if (columnSet.Contains("local_distribution_b_")) dataObject.local_distribution_b_ = row.Field<decimal?>("local_distribution_b_");
			if (columnSet.Contains("Account_number_")) dataObject.Account_number_ = row.Field<string>("Account_number_");
			if (columnSet.Contains("CORRECTED_")) dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
			if (columnSet.Contains("VOID_")) dataObject.VOID_ = row.Field<bool?>("VOID_");
		}

		private DatabaseOperationResult ExecuteSql(List<I_1099_R> dataItems, string sql)
		{
			//Open connection if it's closed because you need it open
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			using (SqlCommand command = new SqlCommand())
			{
				if (_transaction != null)
				{
					command.Transaction = _transaction;
				}

				command.Connection = _connection;
				command.CommandType = CommandType.Text;
				command.CommandText = sql;

				//Add parameter
				var table = GetDataIntoTableValue(dataItems);
				SqlParameter rowsParameter = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = table,
					TypeName = "Forms2020.1099-R_tbl"
				};

				command.Parameters.Add(rowsParameter);

				try
				{
					// The affected row count is not checked, so an update or delete whose Ids
					// match nothing still reports success.
					command.ExecuteNonQuery();
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception error)
				{
					return new DatabaseOperationResult(false, error, sql);
				}
			}
		}

		private DataTable GetDataIntoTableValue(List<I_1099_R> dataItems)
		{
			//Set up datatable to hold data
			DataTable table = new DataTable();
			// Values are converted to text with invariant formatting, whatever the process culture.
			InvariantText.Attach(table);

			//Set up the columns in the datatable
			//Get parameter names
			var parameterColumns = GetTableParameterColumnNames("Forms2020", "1099-R_tbl");

			// The set is used for the per-field lookups below, while the list keeps the declared
			// column order.
			HashSet<string> columnSet = new HashSet<string>();
			foreach (string column in parameterColumns)
			{
				// No DataType is given, so every column here is a string column and each value
				// assigned below is stored in that form.
				table.Columns.Add(column);
				columnSet.Add(column);
			}

			//Fill the datatable
			foreach (var dataObject in dataItems)
			{
				var row = table.NewRow();

				// Id is written without a column check, so the table type must declare a column
				// named Id.
				row["Id"] = dataObject.Id;
				// Exactly one of the two columns carries the value: with an encrypt function the
				// plain column is empty and _enc holds the result; without one it is the reverse.
				// The _enc column is written whenever the plain column is declared, so the type
				// must declare both or this throws.
				if (columnSet.Contains("PAYERS_TIN_")) {
					if (this._encrypt != null) {
						row["PAYERS_TIN_"] = string.Empty;
						row["PAYERS_TIN__enc"] = _encrypt(dataObject.PAYERS_TIN_);
					}
					else {
						row["PAYERS_TIN_"] = dataObject.PAYERS_TIN_;
						row["PAYERS_TIN__enc"] = string.Empty;
					}
				}
				if (columnSet.Contains("RECIPIENTS_TIN_")) {
					if (this._encrypt != null) {
						row["RECIPIENTS_TIN_"] = string.Empty;
						row["RECIPIENTS_TIN__enc"] = _encrypt(dataObject.RECIPIENTS_TIN_);
					}
					else {
						row["RECIPIENTS_TIN_"] = dataObject.RECIPIENTS_TIN_;
						row["RECIPIENTS_TIN__enc"] = string.Empty;
					}
				}
				if (columnSet.Contains("_1styear_desig_RothContrib_")) row["_1styear_desig_RothContrib_"] = dataObject._1styear_desig_RothContrib_;
				if (columnSet.Contains("Account_number_")) row["Account_number_"] = dataObject.Account_number_;
				if (columnSet.Contains("Date_of_PMT_")) row["Date_of_PMT_"] = dataObject.Date_of_PMT_;
				if (columnSet.Contains("Amt_allocable_IRR_")) row["Amt_allocable_IRR_"] = dataObject.Amt_allocable_IRR_;
				if (columnSet.Contains("Gross_distribution_")) row["Gross_distribution_"] = dataObject.Gross_distribution_;
				if (columnSet.Contains("Total_distribution_")) row["Total_distribution_"] = dataObject.Total_distribution_;
				if (columnSet.Contains("Taxable_amount_")) row["Taxable_amount_"] = dataObject.Taxable_amount_;
				if (columnSet.Contains("Federal_income_")) row["Federal_income_"] = dataObject.Federal_income_;
				if (columnSet.Contains("Capital_gain_")) row["Capital_gain_"] = dataObject.Capital_gain_;
				if (columnSet.Contains("Employee_contributions_")) row["Employee_contributions_"] = dataObject.Employee_contributions_;
				if (columnSet.Contains("Taxable_amount_notDetermined_")) row["Taxable_amount_notDetermined_"] = dataObject.Taxable_amount_notDetermined_;
				if (columnSet.Contains("IRA_SEP_Simple_")) row["IRA_SEP_Simple_"] = dataObject.IRA_SEP_Simple_;
				if (columnSet.Contains("Other_")) row["Other_"] = dataObject.Other_;
				if (columnSet.Contains("Other_percentage_")) row["Other_percentage_"] = dataObject.Other_percentage_;
				if (columnSet.Contains("Percentage_of_distribution_")) row["Percentage_of_distribution_"] = dataObject.Percentage_of_distribution_;
				if (columnSet.Contains("Net_unrealized_appreciation_")) row["Net_unrealized_appreciation_"] = dataObject.Net_unrealized_appreciation_;
				if (columnSet.Contains("Total_employee_contributions_")) row["Total_employee_contributions_"] = dataObject.Total_employee_contributions_;
				if (columnSet.Contains("RECIPIENTS_city_")) row["RECIPIENTS_city_"] = dataObject.RECIPIENTS_city_;
				if (columnSet.Contains("RECIPIENTS_state_")) row["RECIPIENTS_state_"] = dataObject.RECIPIENTS_state_;
				if (columnSet.Contains("RECIPIENTS_country_")) row["RECIPIENTS_country_"] = dataObject.RECIPIENTS_country_;
				if (columnSet.Contains("Distribution_codes1_")) row["Distribution_codes1_"] = dataObject.Distribution_codes1_;
				if (columnSet.Contains("State_ID_a_")) row["State_ID_a_"] = dataObject.State_ID_a_;
				if (columnSet.Contains("State_ID_b_")) row["State_ID_b_"] = dataObject.State_ID_b_;
				if (columnSet.Contains("State_No_b_")) row["State_No_b_"] = dataObject.State_No_b_;
				if (columnSet.Contains("State_No_a_")) row["State_No_a_"] = dataObject.State_No_a_;
				if (columnSet.Contains("name_of_locality_a_")) row["name_of_locality_a_"] = dataObject.name_of_locality_a_;
				if (columnSet.Contains("name_of_locality_b_")) row["name_of_locality_b_"] = dataObject.name_of_locality_b_;
				if (columnSet.Contains("State_tax_withheld_a_")) row["State_tax_withheld_a_"] = dataObject.State_tax_withheld_a_;
				if (columnSet.Contains("State_tax_withheld_b_")) row["State_tax_withheld_b_"] = dataObject.State_tax_withheld_b_;
				if (columnSet.Contains("Local_tax_withheld_b_")) row["Local_tax_withheld_b_"] = dataObject.Local_tax_withheld_b_;
				if (columnSet.Contains("Local_tax_withheld_a_")) row["Local_tax_withheld_a_"] = dataObject.Local_tax_withheld_a_;
				if (columnSet.Contains("State_distribution_a_")) row["State_distribution_a_"] = dataObject.State_distribution_a_;
				if (columnSet.Contains("State_distribution_b_")) row["State_distribution_b_"] = dataObject.State_distribution_b_;
				if (columnSet.Contains("local_distribution_a_")) row["local_distribution_a_"] = dataObject.local_distribution_a_;
				if (columnSet.Contains("local_distribution_b_")) row["local_distribution_b_"] = dataObject.local_distribution_b_;
				if (columnSet.Contains("Recipient_phone_")) row["Recipient_phone_"] = dataObject.Recipient_phone_;
				if (columnSet.Contains("PAYERS_name_1_")) row["PAYERS_name_1_"] = dataObject.PAYERS_name_1_;
				if (columnSet.Contains("PAYERS_street_address_1_")) row["PAYERS_street_address_1_"] = dataObject.PAYERS_street_address_1_;
				if (columnSet.Contains("PAYERS_street_address_2_")) row["PAYERS_street_address_2_"] = dataObject.PAYERS_street_address_2_;
				if (columnSet.Contains("PAYERS_city_")) row["PAYERS_city_"] = dataObject.PAYERS_city_;
				if (columnSet.Contains("PAYERS_state_")) row["PAYERS_state_"] = dataObject.PAYERS_state_;
				if (columnSet.Contains("PAYERS_country_")) row["PAYERS_country_"] = dataObject.PAYERS_country_;
				if (columnSet.Contains("PAYERS_postal_code_")) row["PAYERS_postal_code_"] = dataObject.PAYERS_postal_code_;
				if (columnSet.Contains("PAYERS_telephone_no_")) row["PAYERS_telephone_no_"] = dataObject.PAYERS_telephone_no_;
				if (columnSet.Contains("Payers_email_")) row["Payers_email_"] = dataObject.Payers_email_;
				if (columnSet.Contains("Recipient_email_")) row["Recipient_email_"] = dataObject.Recipient_email_;
				if (columnSet.Contains("RECIPIENTS_street_address_2_")) row["RECIPIENTS_street_address_2_"] = dataObject.RECIPIENTS_street_address_2_;
				if (columnSet.Contains("RECIPIENTS_street_address_1_")) row["RECIPIENTS_street_address_1_"] = dataObject.RECIPIENTS_street_address_1_;
				if (columnSet.Contains("RECIPIENTS_last_name_")) row["RECIPIENTS_last_name_"] = dataObject.RECIPIENTS_last_name_;
				if (columnSet.Contains("RECIPIENTS_first_name_")) row["RECIPIENTS_first_name_"] = dataObject.RECIPIENTS_first_name_;
				if (columnSet.Contains("RECIPIENTS_ZIP_")) row["RECIPIENTS_ZIP_"] = dataObject.RECIPIENTS_ZIP_;
				if (columnSet.Contains("FATCA_filiing_requirement_")) row["FATCA_filiing_requirement_"] = dataObject.FATCA_filiing_requirement_;
				// A missing flag is written as DBNull explicitly, not as a null reference.
				if (columnSet.Contains("VOID_"))
				{
					if (dataObject.VOID_.HasValue)
					{
						// A flag that has a value is stored through the untyped column like every
						// other field.
						row["VOID_"] = dataObject.VOID_;
					}
					else
					{
						row["VOID_"] = DBNull.Value;
					}
				}
				if (columnSet.Contains("CORRECTED_"))
				{
					if (dataObject.CORRECTED_.HasValue)
					{
						row["CORRECTED_"] = dataObject.CORRECTED_;
					}
					else
					{
						row["CORRECTED_"] = DBNull.Value;
					}
				}

				table.Rows.Add(row);
			}

			//Return filled table
			return table;
		}

		private string GetInsertSql()
		{
			//Get parameter names
			var parameterColumns = GetTableParameterColumnNames("Forms2020", "1099-R_tbl");

			HashSet<string> columnSet = new HashSet<string>();
			foreach (var column in parameterColumns)
			{
				columnSet.Add(column);
			}

			//build the begining of the insert statement
			string columnSection = "INSERT INTO [Forms2020].[1099-R] (";
			// The INSERT takes its rows straight from @rows, so each column named here must exist
			// in both the target table and the table type.
			string selectSection = ") SELECT ";

			//Add ID to column list
			columnSection += "[Id], ";
			selectSection += "[Id], ";

			// The _enc column is added only as a companion to the plain TIN column, not through
			// its own check. Only the plain name decides whether both columns go into the
			// statement.
			if (columnSet.Contains("PAYERS_TIN_")) {
			//Add to column list
			columnSection += "[PAYERS_TIN_], ";
			selectSection += "[PAYERS_TIN_], ";
			columnSection += "[PAYERS_TIN__enc], ";
			selectSection += "[PAYERS_TIN__enc], ";
			}
			if (columnSet.Contains("RECIPIENTS_TIN_")) {
			//Add to column list
			columnSection += "[RECIPIENTS_TIN_], ";
			selectSection += "[RECIPIENTS_TIN_], ";
			columnSection += "[RECIPIENTS_TIN__enc], ";
			selectSection += "[RECIPIENTS_TIN__enc], ";
			}
			if (columnSet.Contains("_1styear_desig_RothContrib_"))
			{
				//Add to column list
				columnSection += "[_1styear_desig_RothContrib_], ";
				selectSection += "[_1styear_desig_RothContrib_], ";
			}
			if (columnSet.Contains("Account_number_"))
			{
				//Add to column list
				columnSection += "[Account_number_], ";
				selectSection += "[Account_number_], ";
			}
			if (columnSet.Contains("Date_of_PMT_"))
			{
				//Add to column list
				columnSection += "[Date_of_PMT_], ";
				selectSection += "[Date_of_PMT_], ";
			}
			if (columnSet.Contains("Amt_allocable_IRR_"))
			{
				//Add to column list
				columnSection += "[Amt_allocable_IRR_], ";
				selectSection += "[Amt_allocable_IRR_], ";
			}
			if (columnSet.Contains("Gross_distribution_"))
			{
				//Add to column list
				columnSection += "[Gross_distribution_], ";
				selectSection += "[Gross_distribution_], ";
			}
			if (columnSet.Contains("Total_distribution_"))
			{
				//Add to column list
				columnSection += "[Total_distribution_], ";
				selectSection += "[Total_distribution_], ";
			}
			if (columnSet.Contains("Taxable_amount_"))
			{
				//Add to column list
				columnSection += "[Taxable_amount_], ";
				selectSection += "[Taxable_amount_], ";
			}
			if (columnSet.Contains("Federal_income_"))
			{
				//Add to column list
				columnSection += "[Federal_income_], ";
				selectSection += "[Federal_income_], ";
			}
			if (columnSet.Contains("Capital_gain_"))
			{
				//Add to column list
				columnSection += "[Capital_gain_], ";
				selectSection += "[Capital_gain_], ";
			}
			if (columnSet.Contains("Employee_contributions_"))
			{
				//Add to column list
				columnSection += "[Employee_contributions_], ";
				selectSection += "[Employee_contributions_], ";
			}
			if (columnSet.Contains("Taxable_amount_notDetermined_"))
			{
				//Add to column list
				columnSection += "[Taxable_amount_notDetermined_], ";
				selectSection += "[Taxable_amount_notDetermined_], ";
			}
			if (columnSet.Contains("IRA_SEP_Simple_"))
			{
				//Add to column list
				columnSection += "[IRA_SEP_Simple_], ";
				selectSection += "[IRA_SEP_Simple_], ";
			}
			if (columnSet.Contains("Other_"))
			{
				//Add to column list
				columnSection += "[Other_], ";
				selectSection += "[Other_], ";
			}
			if (columnSet.Contains("Other_percentage_"))
			{
				//Add to column list
				columnSection += "[Other_percentage_], ";
				selectSection += "[Other_percentage_], ";
			}
			if (columnSet.Contains("Percentage_of_distribution_"))
			{
				//Add to column list
				columnSection += "[Percentage_of_distribution_], ";
				selectSection += "[Percentage_of_distribution_], ";
			}
			if (columnSet.Contains("Net_unrealized_appreciation_"))
			{
				//Add to column list
				columnSection += "[Net_unrealized_appreciation_], ";
				selectSection += "[Net_unrealized_appreciation_], ";
			}
			if (columnSet.Contains("Total_employee_contributions_"))
			{
				//Add to column list
				columnSection += "[Total_employee_contributions_], ";
				selectSection += "[Total_employee_contributions_], ";
			}
			if (columnSet.Contains("RECIPIENTS_city_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_city_], ";
				selectSection += "[RECIPIENTS_city_], ";
			}
			if (columnSet.Contains("RECIPIENTS_state_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_state_], ";
				selectSection += "[RECIPIENTS_state_], ";
			}
			if (columnSet.Contains("RECIPIENTS_country_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_country_], ";
				selectSection += "[RECIPIENTS_country_], ";
			}
			if (columnSet.Contains("Distribution_codes1_"))
			{
				//Add to column list
				columnSection += "[Distribution_codes1_], ";
				selectSection += "[Distribution_codes1_], ";
			}
			if (columnSet.Contains("State_ID_a_"))
			{
				//Add to column list
				columnSection += "[State_ID_a_], ";
				selectSection += "[State_ID_a_], ";
			}
			if (columnSet.Contains("State_ID_b_"))
			{
				//Add to column list
				columnSection += "[State_ID_b_], ";
				selectSection += "[State_ID_b_], ";
			}
			if (columnSet.Contains("State_No_b_"))
			{
				//Add to column list
				columnSection += "[State_No_b_], ";
				selectSection += "[State_No_b_], ";
			}
			if (columnSet.Contains("State_No_a_"))
			{
				//Add to column list
				columnSection += "[State_No_a_], ";
				selectSection += "[State_No_a_], ";
			}
			if (columnSet.Contains("name_of_locality_a_"))
			{
				//Add to column list
				columnSection += "[name_of_locality_a_], ";
				selectSection += "[name_of_locality_a_], ";
			}
			if (columnSet.Contains("name_of_locality_b_"))
			{
				//Add to column list
				columnSection += "[name_of_locality_b_], ";
				selectSection += "[name_of_locality_b_], ";
			}
			if (columnSet.Contains("State_tax_withheld_a_"))
			{
				//Add to column list
				columnSection += "[State_tax_withheld_a_], ";
				selectSection += "[State_tax_withheld_a_], ";
			}
			if (columnSet.Contains("State_tax_withheld_b_"))
			{
				//Add to column list
				columnSection += "[State_tax_withheld_b_], ";
				selectSection += "[State_tax_withheld_b_], ";
			}
			if (columnSet.Contains("Local_tax_withheld_b_"))
			{
				//Add to column list
				columnSection += "[Local_tax_withheld_b_], ";
				selectSection += "[Local_tax_withheld_b_], ";
			}
			if (columnSet.Contains("Local_tax_withheld_a_"))
			{
				//Add to column list
				columnSection += "[Local_tax_withheld_a_], ";
				selectSection += "[Local_tax_withheld_a_], ";
			}
			if (columnSet.Contains("State_distribution_a_"))
			{
				//Add to column list
				columnSection += "[State_distribution_a_], ";
				selectSection += "[State_distribution_a_], ";
			}
			if (columnSet.Contains("State_distribution_b_"))
			{
				//Add to column list
				columnSection += "[State_distribution_b_], ";
				selectSection += "[State_distribution_b_], ";
			}
			if (columnSet.Contains("local_distribution_a_"))
			{
				//Add to column list
				columnSection += "[local_distribution_a_], ";
				selectSection += "[local_distribution_a_], ";
			}
			if (columnSet.Contains("local_distribution_b_"))
			{
				//Add to column list
				columnSection += "[local_distribution_b_], ";
				selectSection += "[local_distribution_b_], ";
			}
			if (columnSet.Contains("Recipient_phone_"))
			{
				//Add to column list
				columnSection += "[Recipient_phone_], ";
				selectSection += "[Recipient_phone_], ";
			}
			if (columnSet.Contains("PAYERS_name_1_"))
			{
				//Add to column list
				columnSection += "[PAYERS_name_1_], ";
				selectSection += "[PAYERS_name_1_], ";
			}
			if (columnSet.Contains("PAYERS_street_address_1_"))
			{
				//Add to column list
				columnSection += "[PAYERS_street_address_1_], ";
				selectSection += "[PAYERS_street_address_1_], ";
			}
			if (columnSet.Contains("PAYERS_street_address_2_"))
			{
				//Add to column list
				columnSection += "[PAYERS_street_address_2_], ";
				selectSection += "[PAYERS_street_address_2_], ";
			}
			if (columnSet.Contains("PAYERS_city_"))
			{
				//Add to column list
				columnSection += "[PAYERS_city_], ";
				selectSection += "[PAYERS_city_], ";
			}
			if (columnSet.Contains("PAYERS_state_"))
			{
				//Add to column list
				columnSection += "[PAYERS_state_], ";
				selectSection += "[PAYERS_state_], ";
			}
			if (columnSet.Contains("PAYERS_country_"))
			{
				//Add to column list
				columnSection += "[PAYERS_country_], ";
				selectSection += "[PAYERS_country_], ";
			}
			if (columnSet.Contains("PAYERS_postal_code_"))
			{
				//Add to column list
				columnSection += "[PAYERS_postal_code_], ";
				selectSection += "[PAYERS_postal_code_], ";
			}
			if (columnSet.Contains("PAYERS_telephone_no_"))
			{
				//Add to column list
				columnSection += "[PAYERS_telephone_no_], ";
				selectSection += "[PAYERS_telephone_no_], ";
			}
			if (columnSet.Contains("Payers_email_"))
			{
				//Add to column list
				columnSection += "[Payers_email_], ";
				selectSection += "[Payers_email_], ";
			}
			if (columnSet.Contains("Recipient_email_"))
			{
				//Add to column list
				columnSection += "[Recipient_email_], ";
				selectSection += "[Recipient_email_], ";
			}
			if (columnSet.Contains("RECIPIENTS_street_address_2_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_street_address_2_], ";
				selectSection += "[RECIPIENTS_street_address_2_], ";
			}
			if (columnSet.Contains("RECIPIENTS_street_address_1_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_street_address_1_], ";
				selectSection += "[RECIPIENTS_street_address_1_], ";
			}
			if (columnSet.Contains("RECIPIENTS_last_name_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_last_name_], ";
				selectSection += "[RECIPIENTS_last_name_], ";
			}
			if (columnSet.Contains("RECIPIENTS_first_name_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_first_name_], ";
				selectSection += "[RECIPIENTS_first_name_], ";
			}
			if (columnSet.Contains("RECIPIENTS_ZIP_"))
			{
				//Add to column list
				columnSection += "[RECIPIENTS_ZIP_], ";
				selectSection += "[RECIPIENTS_ZIP_], ";
			}
			if (columnSet.Contains("FATCA_filiing_requirement_"))
			{
				//Add to column list
				columnSection += "[FATCA_filiing_requirement_], ";
				selectSection += "[FATCA_filiing_requirement_], ";
			}
			if (columnSet.Contains("VOID_"))
			{
				//Add to column list
				columnSection += "[VOID_], ";
				selectSection += "[VOID_], ";
			}
			if (columnSet.Contains("CORRECTED_"))
			{
				//Add to column list
				columnSection += "[CORRECTED_], ";
				selectSection += "[CORRECTED_], ";
			}

			//Remove extra comma and add parameter and then return sql
			columnSection = columnSection.Substring(0, columnSection.Length - 2); //removes ", "
			selectSection = selectSection.Substring(0, selectSection.Length - 2); //removes ", "
			string sqlText = columnSection + selectSection + " FROM @rows";
			return sqlText;
		}

		private string GetUpdateSql()
		{
			//Get parameter names
			var parameterColumns = GetTableParameterColumnNames("Forms2020", "1099-R_tbl");

			HashSet<string> columnSet = new HashSet<string>();
			foreach (var column in parameterColumns)
			{
				columnSet.Add(column);
			}

			//build the begining of the update statement
			string columnSection = "UPDATE a SET ";
			// The update is done as a join on Id, so a whole batch is written in one statement.
			// Rows in @rows with no matching Id are ignored.
			string fromSection = " FROM [Forms2020].[1099-R] a INNER JOIN @rows b ";
			string joinSection = "ON a.[Id] = b.Id";

			if (columnSet.Contains("PAYERS_TIN_")) {
			//Add to column list and seletc section
			columnSection += "a.[PAYERS_TIN_] = b.[PAYERS_TIN_], ";
			columnSection += "a.[PAYERS_TIN__enc] = b.[PAYERS_TIN__enc], ";
			}
			if (columnSet.Contains("RECIPIENTS_TIN_")) {
			//Add to column list and seletc section
			columnSection += "a.[RECIPIENTS_TIN_] = b.[RECIPIENTS_TIN_], ";
			columnSection += "a.[RECIPIENTS_TIN__enc] = b.[RECIPIENTS_TIN__enc], ";
			}
			if (columnSet.Contains("_1styear_desig_RothContrib_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[_1styear_desig_RothContrib_] = b.[_1styear_desig_RothContrib_], ";
			}
			if (columnSet.Contains("Account_number_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Account_number_] = b.[Account_number_], ";
			}
			if (columnSet.Contains("Date_of_PMT_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Date_of_PMT_] = b.[Date_of_PMT_], ";
			}
			if (columnSet.Contains("Amt_allocable_IRR_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Amt_allocable_IRR_] = b.[Amt_allocable_IRR_], ";
			}
			if (columnSet.Contains("Gross_distribution_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Gross_distribution_] = b.[Gross_distribution_], ";
			}
			if (columnSet.Contains("Total_distribution_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Total_distribution_] = b.[Total_distribution_], ";
			}
			if (columnSet.Contains("Taxable_amount_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Taxable_amount_] = b.[Taxable_amount_], ";
			}
			if (columnSet.Contains("Federal_income_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Federal_income_] = b.[Federal_income_], ";
			}
			if (columnSet.Contains("Capital_gain_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Capital_gain_] = b.[Capital_gain_], ";
			}
			if (columnSet.Contains("Employee_contributions_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Employee_contributions_] = b.[Employee_contributions_], ";
			}
			if (columnSet.Contains("Taxable_amount_notDetermined_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Taxable_amount_notDetermined_] = b.[Taxable_amount_notDetermined_], ";
			}
			if (columnSet.Contains("IRA_SEP_Simple_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[IRA_SEP_Simple_] = b.[IRA_SEP_Simple_], ";
			}
			if (columnSet.Contains("Other_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Other_] = b.[Other_], ";
			}
			if (columnSet.Contains("Other_percentage_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Other_percentage_] = b.[Other_percentage_], ";
			}
			if (columnSet.Contains("Percentage_of_distribution_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Percentage_of_distribution_] = b.[Percentage_of_distribution_], ";
			}
			if (columnSet.Contains("Net_unrealized_appreciation_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Net_unrealized_appreciation_] = b.[Net_unrealized_appreciation_], ";
			}
			if (columnSet.Contains("Total_employee_contributions_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Total_employee_contributions_] = b.[Total_employee_contributions_], ";
			}
			if (columnSet.Contains("RECIPIENTS_city_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_city_] = b.[RECIPIENTS_city_], ";
			}
			if (columnSet.Contains("RECIPIENTS_state_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_state_] = b.[RECIPIENTS_state_], ";
			}
			if (columnSet.Contains("RECIPIENTS_country_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_country_] = b.[RECIPIENTS_country_], ";
			}
			if (columnSet.Contains("Distribution_codes1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Distribution_codes1_] = b.[Distribution_codes1_], ";
			}
			if (columnSet.Contains("State_ID_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_ID_a_] = b.[State_ID_a_], ";
			}
			if (columnSet.Contains("State_ID_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_ID_b_] = b.[State_ID_b_], ";
			}
			if (columnSet.Contains("State_No_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_No_b_] = b.[State_No_b_], ";
			}
			if (columnSet.Contains("State_No_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_No_a_] = b.[State_No_a_], ";
			}
			if (columnSet.Contains("name_of_locality_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[name_of_locality_a_] = b.[name_of_locality_a_], ";
			}
			if (columnSet.Contains("name_of_locality_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[name_of_locality_b_] = b.[name_of_locality_b_], ";
			}
			if (columnSet.Contains("State_tax_withheld_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_tax_withheld_a_] = b.[State_tax_withheld_a_], ";
			}
			if (columnSet.Contains("State_tax_withheld_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_tax_withheld_b_] = b.[State_tax_withheld_b_], ";
			}
			if (columnSet.Contains("Local_tax_withheld_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Local_tax_withheld_b_] = b.[Local_tax_withheld_b_], ";
			}
			if (columnSet.Contains("Local_tax_withheld_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Local_tax_withheld_a_] = b.[Local_tax_withheld_a_], ";
			}
			if (columnSet.Contains("State_distribution_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_distribution_a_] = b.[State_distribution_a_], ";
			}
			if (columnSet.Contains("State_distribution_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_distribution_b_] = b.[State_distribution_b_], ";
			}
			if (columnSet.Contains("local_distribution_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[local_distribution_a_] = b.[local_distribution_a_], ";
			}
			if (columnSet.Contains("local_distribution_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[local_distribution_b_] = b.[local_distribution_b_], ";
			}
			if (columnSet.Contains("Recipient_phone_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Recipient_phone_] = b.[Recipient_phone_], ";
			}
			if (columnSet.Contains("PAYERS_name_1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_name_1_] = b.[PAYERS_name_1_], ";
			}
			if (columnSet.Contains("PAYERS_street_address_1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_street_address_1_] = b.[PAYERS_street_address_1_], ";
			}
			if (columnSet.Contains("PAYERS_street_address_2_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_street_address_2_] = b.[PAYERS_street_address_2_], ";
			}
			if (columnSet.Contains("PAYERS_city_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_city_] = b.[PAYERS_city_], ";
			}
			if (columnSet.Contains("PAYERS_state_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_state_] = b.[PAYERS_state_], ";
			}
			if (columnSet.Contains("PAYERS_country_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_country_] = b.[PAYERS_country_], ";
			}
			if (columnSet.Contains("PAYERS_postal_code_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_postal_code_] = b.[PAYERS_postal_code_], ";
			}
			if (columnSet.Contains("PAYERS_telephone_no_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_telephone_no_] = b.[PAYERS_telephone_no_], ";
			}
			if (columnSet.Contains("Payers_email_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Payers_email_] = b.[Payers_email_], ";
			}
			if (columnSet.Contains("Recipient_email_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Recipient_email_] = b.[Recipient_email_], ";
			}
			if (columnSet.Contains("RECIPIENTS_street_address_2_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_street_address_2_] = b.[RECIPIENTS_street_address_2_], ";
			}
			if (columnSet.Contains("RECIPIENTS_street_address_1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_street_address_1_] = b.[RECIPIENTS_street_address_1_], ";
			}
			if (columnSet.Contains("RECIPIENTS_last_name_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_last_name_] = b.[RECIPIENTS_last_name_], ";
			}
			if (columnSet.Contains("RECIPIENTS_first_name_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_first_name_] = b.[RECIPIENTS_first_name_], ";
			}
			if (columnSet.Contains("RECIPIENTS_ZIP_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_ZIP_] = b.[RECIPIENTS_ZIP_], ";
			}
			if (columnSet.Contains("FATCA_filiing_requirement_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[FATCA_filiing_requirement_] = b.[FATCA_filiing_requirement_], ";
			}
			if (columnSet.Contains("VOID_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[VOID_] = b.[VOID_], ";
			}
			if (columnSet.Contains("CORRECTED_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[CORRECTED_] = b.[CORRECTED_], ";
			}

			//Remove extra comma and add parameter and then return sql
			columnSection = columnSection.Substring(0, columnSection.Length - 2);//Removes ", "
			// With a type declaring Id and VOID_ this gives "UPDATE a SET a.[VOID_] = b.[VOID_]
			// FROM [Forms2020].[1099-R] a INNER JOIN @rows b ON a.[Id] = b.Id". Id is only used in
			// the join and is never assigned.
			string sqlText = columnSection + fromSection + joinSection;
			return sqlText;
		}

		/// <summary>
		/// The selected column order does not matter here, because FillObjectFromDataRow reads by
		/// column name.
		/// </summary>
		private string GetSelectSql() //select table with data from DB
		{
			//Get parameter names
			var parameterColumns = GetTableParameterColumnNames("Forms2020", "1099-R_tbl");

			HashSet<string> columnSet = new HashSet<string>();
			foreach (var column in parameterColumns)
			{
				columnSet.Add(column);
			}

			//build the begining of the select statement
			string columnSection = "SELECT a.[Id], ";
			// The inner join returns only rows whose Id was passed in. An Id with no stored row
			// returns nothing, and its object is left as it was, with no error.
			string fromSection = " FROM [Forms2020].[1099-R] a INNER JOIN @rows b ";
			string joinSection = "ON a.[Id] = b.Id";

			if (columnSet.Contains("PAYERS_TIN_")) {
			//Add to column list and seletc section
			columnSection += "a.[PAYERS_TIN_], ";
			columnSection += "a.[PAYERS_TIN__enc], ";
			}
			if (columnSet.Contains("RECIPIENTS_TIN_")) {
			//Add to column list and seletc section
			columnSection += "a.[RECIPIENTS_TIN_], ";
			columnSection += "a.[RECIPIENTS_TIN__enc], ";
			}
			if (columnSet.Contains("_1styear_desig_RothContrib_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[_1styear_desig_RothContrib_], ";
			}
			if (columnSet.Contains("Account_number_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Account_number_], ";
			}
			if (columnSet.Contains("Date_of_PMT_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Date_of_PMT_], ";
			}
			if (columnSet.Contains("Amt_allocable_IRR_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Amt_allocable_IRR_], ";
			}
			if (columnSet.Contains("Gross_distribution_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Gross_distribution_], ";
			}
			if (columnSet.Contains("Total_distribution_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Total_distribution_], ";
			}
			if (columnSet.Contains("Taxable_amount_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Taxable_amount_], ";
			}
			if (columnSet.Contains("Federal_income_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Federal_income_], ";
			}
			if (columnSet.Contains("Capital_gain_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Capital_gain_], ";
			}
			if (columnSet.Contains("Employee_contributions_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Employee_contributions_], ";
			}
			if (columnSet.Contains("Taxable_amount_notDetermined_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Taxable_amount_notDetermined_], ";
			}
			if (columnSet.Contains("IRA_SEP_Simple_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[IRA_SEP_Simple_], ";
			}
			if (columnSet.Contains("Other_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Other_], ";
			}
			if (columnSet.Contains("Other_percentage_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Other_percentage_], ";
			}
			if (columnSet.Contains("Percentage_of_distribution_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Percentage_of_distribution_], ";
			}
			if (columnSet.Contains("Net_unrealized_appreciation_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Net_unrealized_appreciation_], ";
			}
			if (columnSet.Contains("Total_employee_contributions_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Total_employee_contributions_], ";
			}
			if (columnSet.Contains("RECIPIENTS_city_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_city_], ";
			}
			if (columnSet.Contains("RECIPIENTS_state_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_state_], ";
			}
			if (columnSet.Contains("RECIPIENTS_country_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_country_], ";
			}
			if (columnSet.Contains("Distribution_codes1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Distribution_codes1_], ";
			}
			if (columnSet.Contains("State_ID_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_ID_a_], ";
			}
			if (columnSet.Contains("State_ID_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_ID_b_], ";
			}
			if (columnSet.Contains("State_No_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_No_b_], ";
			}
			if (columnSet.Contains("State_No_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_No_a_], ";
			}
			if (columnSet.Contains("name_of_locality_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[name_of_locality_a_], ";
			}
			if (columnSet.Contains("name_of_locality_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[name_of_locality_b_], ";
			}
			if (columnSet.Contains("State_tax_withheld_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_tax_withheld_a_], ";
			}
			if (columnSet.Contains("State_tax_withheld_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_tax_withheld_b_], ";
			}
			if (columnSet.Contains("Local_tax_withheld_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Local_tax_withheld_b_], ";
			}
			if (columnSet.Contains("Local_tax_withheld_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Local_tax_withheld_a_], ";
			}
			if (columnSet.Contains("State_distribution_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_distribution_a_], ";
			}
			if (columnSet.Contains("State_distribution_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[State_distribution_b_], ";
			}
			if (columnSet.Contains("local_distribution_a_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[local_distribution_a_], ";
			}
			if (columnSet.Contains("local_distribution_b_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[local_distribution_b_], ";
			}
			if (columnSet.Contains("Recipient_phone_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Recipient_phone_], ";
			}
			if (columnSet.Contains("PAYERS_name_1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_name_1_], ";
			}
			if (columnSet.Contains("PAYERS_street_address_1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_street_address_1_], ";
			}
			if (columnSet.Contains("PAYERS_street_address_2_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_street_address_2_], ";
			}
			if (columnSet.Contains("PAYERS_city_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_city_], ";
			}
			if (columnSet.Contains("PAYERS_state_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_state_], ";
			}
			if (columnSet.Contains("PAYERS_country_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_country_], ";
			}
			if (columnSet.Contains("PAYERS_postal_code_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_postal_code_], ";
			}
			if (columnSet.Contains("PAYERS_telephone_no_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[PAYERS_telephone_no_], ";
			}
			if (columnSet.Contains("Payers_email_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Payers_email_], ";
			}
			if (columnSet.Contains("Recipient_email_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[Recipient_email_], ";
			}
			if (columnSet.Contains("RECIPIENTS_street_address_2_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_street_address_2_], ";
			}
			if (columnSet.Contains("RECIPIENTS_street_address_1_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_street_address_1_], ";
			}
			if (columnSet.Contains("RECIPIENTS_last_name_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_last_name_], ";
			}
			if (columnSet.Contains("RECIPIENTS_first_name_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_first_name_], ";
			}
			if (columnSet.Contains("RECIPIENTS_ZIP_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[RECIPIENTS_ZIP_], ";
			}
			if (columnSet.Contains("FATCA_filiing_requirement_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[FATCA_filiing_requirement_], ";
			}
			if (columnSet.Contains("VOID_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[VOID_], ";
			}
			if (columnSet.Contains("CORRECTED_"))
			{
				//Add to column list and seletc section
				columnSection += "a.[CORRECTED_], ";
			}

			//Remove extra comma and add parameter and then return sql
			columnSection = columnSection.Substring(0, columnSection.Length - 2);//Removes ", "
			string sqlText = columnSection + fromSection + joinSection;
			return sqlText;
		}

		/// <summary>
		/// The delete builds its statement without checking the declared columns, so it still works
		/// with a type that declares little beyond Id.
		/// </summary>
		private string GetDeleteSql()
		{
			//build the begining of the delete statement
			string columnSection = "DELETE a ";
			// Only Id is used, but the parameter still carries every declared column, because
			// ExecuteSql builds the same table for every operation.
			string fromSection = "FROM [Forms2020].[1099-R] a INNER JOIN @rows b ";
			string joinSection = "ON a.[Id] = b.Id";

			//Return sql
			string sqlText = columnSection + fromSection + joinSection;
			return sqlText;
		}

		/// <summary>
		/// The result is the cached list itself, so a caller that changes it changes what every
		/// later operation uses.
		/// </summary>
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// The cache is static, so the first successful lookup serves every instance and every
			// later call, whatever schemaName and tableTypeName they pass. A query that finds no
			// columns leaves the list empty, so the next call queries again.
			if (_tableColumnNames.Count > 0)
			{
				return _tableColumnNames;
			}

			//Open connection if it's closed because you need it open
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			var columns = new List<string>();

			// Ordering by column_id keeps the names in the type's declared order.
			// GetDataIntoTableValue adds its DataTable columns in this order, and a table-valued
			// parameter built from a DataTable is matched to the type by position, not by name.
			string sqlText = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

			using (SqlCommand command = new SqlCommand())
			{
				if (_transaction != null)
				{
					command.Transaction = _transaction;
				}

				command.Connection = _connection;
				command.CommandType = CommandType.Text;
				command.CommandText = sqlText;
				// The values are bound as parameters, so the names of the schema and type never
				// become part of the SQL text.
				command.Parameters.AddWithValue("tableTypeName", @tableTypeName);
				command.Parameters.AddWithValue("schemaName", @schemaName);

				using (SqlDataAdapter da = new SqlDataAdapter(command))
				{
					DataSet ds = new DataSet();
					da.Fill(ds);
					// The catalog query returns a single result set, so only the first table is
					// read.
					var dataTable = ds.Tables[0]; //Get the first table, since there should only be one anyways
					foreach (DataRow row in dataTable.Rows)
					{
						// Names are read as text, and the caller matches them case-sensitively
						// against the literal column names.
						columns.Add(row["ColumnName"].ToString());
					}
				}
			}

			// The cache is replaced only after a complete read. If the query throws, the cache
			// stays as it was.
			_tableColumnNames = columns;
			return columns;
		}
	}
}
