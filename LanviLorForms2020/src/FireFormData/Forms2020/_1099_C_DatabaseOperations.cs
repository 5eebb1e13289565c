/*
 * Moves tax form records between caller objects and the [Forms2020].[1099-C] table. Each public
 * operation first filters the incoming objects down to those implementing I_1099_C. It then sends
 * them to SQL Server as one table-valued parameter named @rows, typed Forms2020.1099-C_tbl, and
 * runs SQL built from that table type's column list. The column list is read from the system
 * catalog once and kept in a static cache that every instance shares. Select writes result rows
 * back into the same objects by matching Id through a dictionary, and two identifier fields can
 * pass through caller-supplied encrypt and decrypt delegates.
 */
using FireFormInterfaces;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using FireFormInterfaces.Forms2020;

namespace FireFormData.Forms2020
{
	/// <summary>
	/// Select, Insert, Update and Delete all require SetConnection to have been called first. If
	/// encryption is wanted, SetEncryptionMethods must be set before any write or read that should
	/// encrypt or decrypt the two identifier fields.
	/// </summary>
	[FormType("1099-C")]
	[FormYear(2020)]
	[DataOperations]
	public class _1099_C_DatabaseOperations : IDatabaseOperations
	{

		private delegate void SetSqlParameters(SqlParameterCollection parameters, I_1099_C data);
		/// <summary>
		/// Maps each Id to the caller's own object for the current operation. Select depends on it
		/// to route every result row back to the matching instance, and it is replaced wholesale on
		/// each Select, Update and Delete.
		/// </summary>
		private Dictionary<long, I_1099_C> _IdDataObjectDict = new Dictionary<long, I_1099_C>();
		private Dictionary<Guid, I_1099_C> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1099_C>();

		/// <summary>
		/// Both values are borrowed from the IDatabaseConnection given to SetConnection. The
		/// transaction may be null, in which case commands run outside any transaction.
		/// </summary>
		private SqlConnection _connection;
		private SqlTransaction _transaction;
		/// <summary>
		/// When _encrypt is null, the identifier fields are written as plain text. When _decrypt is
		/// null, they are read back from the plain column only.
		/// </summary>
		private Func<string, string> _encrypt;
		private Func<string, string> _decrypt;
		/// <summary>
		/// The two delegates are stored independently, so either one may be null without affecting
		/// the other. They take effect on the next call to GetDataIntoTableValue or
		/// FillObjectFromDataRow.
		/// </summary>
		public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
		{
			_encrypt = encrypt;
			_decrypt = decrypt;
		}
		/// <summary>
		/// Captures the connection and transaction as they are at call time. CheckConnection only
		/// tests the connection, so an IDatabaseConnection whose Connection is null still leaves
		/// later calls throwing.
		/// </summary>
		public void SetConnection(IDatabaseConnection connection)
		{
			_connection = connection.Connection;
			_transaction = connection.Transaction;
		}

		/// <summary>
		/// Loads stored values into the given objects in place rather than returning new ones. The
		/// returned result only reports success, or carries the caught exception and the SQL text.
		/// </summary>
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			CheckConnection();

			// get sql to be run
			var sql = GetSelectSql();

			// The dictionary must be built before ExecuteData, because each returned row is mapped
			// back by Id. Two items with the same Id make ToDictionary throw here, outside
			// ExecuteData's try, so the caller gets an exception instead of a failed result.
			FillDictionary(ChangeListType(dataItems));

			// call database with given sql
			return ExecuteData(ChangeListType(dataItems), sql);
		}
		/// <summary>
		/// Inserts one row per item, taking Id from the object itself rather than letting the
		/// database assign it.
		/// </summary>
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			CheckConnection();

			// get sql to be run
			var sql = GetInsertSql();

			// call database with given sql
			return ExecuteSql(ChangeListType(dataItems), sql);
		}
		/// <summary>
		/// Every recognised column of the matching stored row is overwritten with the object's
		/// current value, and null values are included.
		/// </summary>
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			CheckConnection();

			// get sql to be run
			var sql = GetUpdateSql();

			FillDictionary(ChangeListType(dataItems));

			// call database with given sql
			return ExecuteSql(ChangeListType(dataItems), sql);
		}
		/// <summary>
		/// Rows are matched on Id alone; no other field of the objects is looked at.
		/// </summary>
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			CheckConnection();

			// get sql to be run
			var sql = GetDeleteSql();

			FillDictionary(ChangeListType(dataItems));

			// call database with given sql
			return ExecuteSql(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Returns the same instances, cast to I_1099_C, in their original order. Every element
		/// must be non-null, because GetType is called on each one.
		/// </summary>
		private List<I_1099_C> ChangeListType(List<object> objects)
		{
			var type = typeof(I_1099_C);

			// we then check incoming data to see if it implements the interface of the data form we need.
			// we are not concerned if someone pulls multiple interfaces to an object that then implements the
			// one interface we are looking for. the filter is generally going to be used against all
			// forms of that type, and the form data ops only deal with it's own forms.
			var items = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_C)q).ToList();

			return items;

		} // ChangeListType

		/// <summary>
		/// Applies the same filter as ChangeListType but keeps the items typed as object. It needs
		/// no connection, so a caller can pick out the items this class handles before any database
		/// work.
		/// </summary>
		public List<object> ExtractOperableItems(List<object> objects)
		{
			var type = typeof(I_1099_C);

			// we then check incoming data to see if it implements the interface of the data form we need.
			// we are not concerned if someone pulls multiple interfaces to an object that then implements the
			// one interface we are looking for. the filter is generally going to be used against all
			// forms of that type, and the form data ops only deal with it's own forms.
			var items = objects.Where(q => type.IsAssignableFrom(q.GetType())).ToList();

			return items;

		} // ExtractOperableItems

		/// <summary>
		/// Checks only that a connection object exists, not whether it is open; the Execute methods
		/// open it when needed.
		/// </summary>
		private void CheckConnection()
		{
			if (_connection != null)
			{
				return;
			}
			throw new Exception("SetConnection must be called before other methods");
		}
		private void ClearDictionaries()
		{
			_IdDataObjectDict.Clear();
		}
		private void FillDictionary(List<I_1099_C> dataItems)
		{
			ClearDictionaries();

			// ToDictionary builds a new dictionary, which replaces the one just cleared.
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);

		} // FillDictionary
		/// <summary>
		/// Runs the SELECT built by GetSelectSql and copies each returned row into the caller
		/// object that has the same Id. Any exception thrown inside the try becomes a failed
		/// DatabaseOperationResult instead of propagating.
		/// </summary>
		private DatabaseOperationResult ExecuteData(List<I_1099_C> dataItems, string sql)
		{
			// A closed connection is opened here and is not closed again in this class, so it
			// stays available for later commands and for the shared transaction.
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			using (var sqlCommand = new SqlCommand())
			{
				// The command is enlisted only when a transaction was supplied.
				if (_transaction != null)
				{
					sqlCommand.Transaction = _transaction;
				}
				sqlCommand.Connection = _connection;
				sqlCommand.CommandType = CommandType.Text;
				sqlCommand.CommandText = sql;

				// we are using sql parameters, some of which contain a collection of records
				// the order of the variables relation to the @keyword in the procedure is not required to match.

				var dataIntoTableValue = GetDataIntoTableValue(dataItems);

				// rows of data
				var parameterData = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = dataIntoTableValue,
					TypeName = "Forms2020.1099-C_tbl"
				};
				// The SQL from GetSelectSql, GetUpdateSql and GetDeleteSql joins the real table to
				// this parameter on Id, so only the supplied items are affected.
				sqlCommand.Parameters.Add(parameterData);

				try
				{
					using (SqlDataAdapter da = new SqlDataAdapter(sqlCommand))
					{
						DataSet ds = new DataSet();
						// Fill runs the query and puts its single result set into the first table
						// of ds.
						da.Fill(ds);
						// our data op filled adapter always returns a single data segment
						DataTable dt = ds.Tables[0];
						// The join means there is at most one row per stored Id. Items with no
						// stored row get no result row and are left untouched.
						foreach (DataRow row in dt.Rows)
						{
							var item = FindDataObjectUsingDataRow(row);
							if (item == null)
							{
								// The throw is caught below and reported as a failure. Objects
								// filled from earlier rows in the loop keep their new values.
								throw new Exception("Value not found when mapping results");
							}
							FillObjectFromDataRow(row, item);
						}
					}
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception e)
				{
					// A failure carries both the exception and the SQL text, while success passes
					// an empty string for the SQL.
					return new DatabaseOperationResult(false, e, sql);
				}
				
			} // using - sqlCommand

		} // ExecuteData

		/// <summary>
		/// Unboxes Id straight to long, so the column must come back as bigint. An Id missing from
		/// the current dictionary yields null.
		/// </summary>
		private I_1099_C FindDataObjectUsingDataRow(DataRow row)
		{
			var id = (long)row["Id"];
			if (_IdDataObjectDict.ContainsKey(id))
			{
				return _IdDataObjectDict[id];
			}
			return null;

		} // FindDataObjectUsingDataRow

		/// <summary>
		/// Each property is set only when the table type has a column of that name, so a column
		/// absent from the type leaves the property as it was.
		/// </summary>
		private void FillObjectFromDataRow(DataRow row, I_1099_C dataObject)
		{

			// After the first call this returns the cached list, so the per-row cost is only
			// building the hash set.
			var parms = GetTableParameterColumnNames("Forms2020", "1099-C_tbl");
			var attachVariableNames = new HashSet<string>();

			foreach (var s in parms)
			{
				attachVariableNames.Add(s);
			}

			dataObject.Id = (long)row["Id"];

{
// Read rule when a decryptor is set: a non-blank plain column wins, and otherwise the _enc column
// is decrypted. For example, a plain value of "" and an _enc value of "Q" gives _decrypt("Q").
if (attachVariableNames.Contains("CREDITORS_federal_ID_no_"))
{
if (_decrypt != null)
			{
				if (string.IsNullOrWhiteSpace(row.Field<string>("CREDITORS_federal_ID_no_")) == false)
				{
					dataObject.CREDITORS_federal_ID_no_ = row.Field<string>("CREDITORS_federal_ID_no_");
				}
				else
				{
					// The _enc column is always present in the SELECT whenever the plain column
					// is, because GetSelectSql adds the two together.
					dataObject.CREDITORS_federal_ID_no_ = _decrypt(row.Field<string>("CREDITORS_federal_ID_no__enc"));
				}
			}
			else
			{
				dataObject.CREDITORS_federal_ID_no_ = row.Field<string>("CREDITORS_federal_ID_no_");
			}}
if (attachVariableNames.Contains("CREDITORS_Name1_"))
{
dataObject.CREDITORS_Name1_ = row.Field<string>("CREDITORS_Name1_");
}
if (attachVariableNames.Contains("CREDITORS_address1_"))
{
dataObject.CREDITORS_address1_ = row.Field<string>("CREDITORS_address1_");
}
if (attachVariableNames.Contains("CREDITORS_address2_"))
{
dataObject.CREDITORS_address2_ = row.Field<string>("CREDITORS_address2_");
}
if (attachVariableNames.Contains("CREDITORS_city_"))
{
dataObject.CREDITORS_city_ = row.Field<string>("CREDITORS_city_");
}
if (attachVariableNames.Contains("CREDITORS_state_"))
{
dataObject.CREDITORS_state_ = row.Field<string>("CREDITORS_state_");
}
if (attachVariableNames.Contains("CREDITORS_country_"))
{
dataObject.CREDITORS_country_ = row.Field<string>("CREDITORS_country_");
}
if (attachVariableNames.Contains("CREDITORS_ZIP_code_"))
{
dataObject.CREDITORS_ZIP_code_ = row.Field<string>("CREDITORS_ZIP_code_");
}
if (attachVariableNames.Contains("CREDITORS_telephone_number_"))
{
dataObject.CREDITORS_telephone_number_ = row.Field<string>("CREDITORS_telephone_number_");
}
if (attachVariableNames.Contains("Creditors_email_"))
{
dataObject.Creditors_email_ = row.Field<string>("Creditors_email_");
}
// Uses the same plain-first, then decrypt rule as the creditor identifier above.
if (attachVariableNames.Contains("DEBTORS_TIN_"))
{
if (_decrypt != null)
			{
				if (string.IsNullOrWhiteSpace(row.Field<string>("DEBTORS_TIN_")) == false)
				{
					dataObject.DEBTORS_TIN_ = row.Field<string>("DEBTORS_TIN_");
				}
				else
				{
					dataObject.DEBTORS_TIN_ = _decrypt(row.Field<string>("DEBTORS_TIN__enc"));
				}
			}
			else
			{
				dataObject.DEBTORS_TIN_ = row.Field<string>("DEBTORS_TIN_");
			}}
if (attachVariableNames.Contains("DEBTORS_Name1_"))
{
dataObject.DEBTORS_Name1_ = row.Field<string>("DEBTORS_Name1_");
}
if (attachVariableNames.Contains("DEBTORS_Name2_"))
{
dataObject.DEBTORS_Name2_ = row.Field<string>("DEBTORS_Name2_");
}
if (attachVariableNames.Contains("DEBTORS_Address1_"))
{
dataObject.DEBTORS_Address1_ = row.Field<string>("DEBTORS_Address1_");
}
if (attachVariableNames.Contains("DEBTORS_Address2_"))
{
dataObject.DEBTORS_Address2_ = row.Field<string>("DEBTORS_Address2_");
}
if (attachVariableNames.Contains("DEBTORS_city_"))
{
dataObject.DEBTORS_city_ = row.Field<string>("DEBTORS_city_");
}
if (attachVariableNames.Contains("DEBTORS_state_"))
{
dataObject.DEBTORS_state_ = row.Field<string>("DEBTORS_state_");
}
if (attachVariableNames.Contains("DEBTORS_country_"))
{
dataObject.DEBTORS_country_ = row.Field<string>("DEBTORS_country_");
}
if (attachVariableNames.Contains("DEBTORS_ZIP_"))
{
dataObject.DEBTORS_ZIP_ = row.Field<string>("DEBTORS_ZIP_");
}
if (attachVariableNames.Contains("Recipient_email_"))
{
dataObject.Recipient_email_ = row.Field<string>("Recipient_email_");
}
if (attachVariableNames.Contains("Recipient_phone_"))
{
dataObject.Recipient_phone_ = row.Field<string>("Recipient_phone_");
}
// Field<T?> returns null for a database NULL, so empty columns become null properties rather than
// throwing.
if (attachVariableNames.Contains("Date_identifiable_"))
{
dataObject.Date_identifiable_ = row.Field<DateTime?>("Date_identifiable_");
}
if (attachVariableNames.Contains("Amount_debt_discharged_"))
{
dataObject.Amount_debt_discharged_ = row.Field<decimal?>("Amount_debt_discharged_");
}
if (attachVariableNames.Contains("Interest_included_"))
{
dataObject.Interest_included_ = row.Field<decimal?>("Interest_included_");
}
if (attachVariableNames.Contains("Debt_description1_"))
{
dataObject.Debt_description1_ = row.Field<string>("Debt_description1_");
}
if (attachVariableNames.Contains("Debtor_liable_"))
{
dataObject.Debtor_liable_ = row.Field<bool?>("Debtor_liable_");
}
if (attachVariableNames.Contains("Identifiable_event_code_"))
{
dataObject.Identifiable_event_code_ = row.Field<string>("Identifiable_event_code_");
}
if (attachVariableNames.Contains("Fair_market_value_"))
{
dataObject.Fair_market_value_ = row.Field<decimal?>("Fair_market_value_");
}
if (attachVariableNames.Contains("Account_number_"))
{
dataObject.Account_number_ = row.Field<string>("Account_number_");
}
if (attachVariableNames.Contains("CORRECTED_"))
{
dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
}
if (attachVariableNames.Contains("VOID_"))
{
dataObject.VOID_ = row.Field<bool?>("VOID_");
}

}

		} // FillObjectFromDataRow

		private DatabaseOperationResult ExecuteSql(List<I_1099_C> dataItems, string sql)
		{
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}

			using (var sqlCommand = new SqlCommand())
			{
				if (_transaction != null)
				{
					sqlCommand.Transaction = _transaction;
				}
				sqlCommand.Connection = _connection;
				sqlCommand.CommandType = CommandType.Text;
				sqlCommand.CommandText = sql;

				// we are using sql parameters, some of which contain a collection of records
				// the order of the variables relation to the @keyword in the procedure is not required to match.

				var dataIntoTableValue = GetDataIntoTableValue(dataItems);

				// rows of data
				var parameterData = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = dataIntoTableValue,
					TypeName = "Forms2020.1099-C_tbl"
				};
				sqlCommand.Parameters.Add(parameterData);

				try
				{
					// No result set is read, so the number of rows affected is ignored.
					sqlCommand.ExecuteNonQuery();
					return new DatabaseOperationResult(true, null, "");
				}
				catch (Exception e)
				{
					return new DatabaseOperationResult(false, e, sql);
				}

			} // using - sqlCommand

		} // ExecuteSql

		private DataTable GetDataIntoTableValue(List<I_1099_C> dataItems)
		{
			var table = new DataTable();
			InvariantText.Attach(table);
			var names = GetTableParameterColumnNames("Forms2020", "1099-C_tbl");
			var attachVariableNames = new HashSet<string>();

			foreach (var name in names)
			{
				// Columns are added by name only, so each one takes DataTable's default string
				// type. Table-valued parameters are matched to the type by position, so this loop
				// depends on GetTableParameterColumnNames returning names in column_id order.
				table.Columns.Add(name);
				attachVariableNames.Add(name);
			}

			foreach (var item in dataItems)
			{
				var dataRow = table.NewRow();

				// Id is set without a membership check, so the table type must contain an Id
				// column or this assignment throws.
				dataRow["Id"] = item.Id;

// VOID_ is the one field given an explicit DBNull when it has no value; the other fields are
// assigned their values directly.
if (attachVariableNames.Contains("VOID_"))
{
if (item.VOID_.HasValue)
			{
				dataRow["VOID_"] = item.VOID_;
			}
			else
			{
				dataRow["VOID_"] = System.DBNull.Value;
			}
}
if (attachVariableNames.Contains("CORRECTED_"))
{
dataRow["CORRECTED_"] = item.CORRECTED_;
}
if (attachVariableNames.Contains("CREDITORS_Name1_"))
{
dataRow["CREDITORS_Name1_"] = item.CREDITORS_Name1_;
}
if (attachVariableNames.Contains("Date_identifiable_"))
{
dataRow["Date_identifiable_"] = item.Date_identifiable_;
}
if (attachVariableNames.Contains("CREDITORS_address1_"))
{
dataRow["CREDITORS_address1_"] = item.CREDITORS_address1_;
}
if (attachVariableNames.Contains("Amount_debt_discharged_"))
{
dataRow["Amount_debt_discharged_"] = item.Amount_debt_discharged_;
}
if (attachVariableNames.Contains("CREDITORS_address2_"))
{
dataRow["CREDITORS_address2_"] = item.CREDITORS_address2_;
}
if (attachVariableNames.Contains("CREDITORS_city_"))
{
dataRow["CREDITORS_city_"] = item.CREDITORS_city_;
}
if (attachVariableNames.Contains("CREDITORS_telephone_number_"))
{
dataRow["CREDITORS_telephone_number_"] = item.CREDITORS_telephone_number_;
}
// Both the plain column and its _enc partner are written here, so the table type must define both
// or the row assignment throws.
if (attachVariableNames.Contains("CREDITORS_federal_ID_no_"))
{
if (_encrypt != null)
			{
				// Blanking the plain column is what makes FillObjectFromDataRow fall through to
				// decrypting the _enc value on a later read.
				dataRow["CREDITORS_federal_ID_no_"] = string.Empty;
				dataRow["CREDITORS_federal_ID_no__enc"] = _encrypt(item.CREDITORS_federal_ID_no_);
			}
			else
			{
				dataRow["CREDITORS_federal_ID_no_"] = item.CREDITORS_federal_ID_no_;
				dataRow["CREDITORS_federal_ID_no__enc"] = string.Empty;
			}}
if (attachVariableNames.Contains("DEBTORS_TIN_"))
{
if (_encrypt != null)
			{
				dataRow["DEBTORS_TIN_"] = string.Empty;
				dataRow["DEBTORS_TIN__enc"] = _encrypt(item.DEBTORS_TIN_);
			}
			else
			{
				dataRow["DEBTORS_TIN_"] = item.DEBTORS_TIN_;
				dataRow["DEBTORS_TIN__enc"] = string.Empty;
			}}
if (attachVariableNames.Contains("Debt_description1_"))
{
dataRow["Debt_description1_"] = item.Debt_description1_;
}
if (attachVariableNames.Contains("DEBTORS_Name1_"))
{
dataRow["DEBTORS_Name1_"] = item.DEBTORS_Name1_;
}
if (attachVariableNames.Contains("DEBTORS_Name2_"))
{
dataRow["DEBTORS_Name2_"] = item.DEBTORS_Name2_;
}
if (attachVariableNames.Contains("DEBTORS_city_"))
{
dataRow["DEBTORS_city_"] = item.DEBTORS_city_;
}
if (attachVariableNames.Contains("DEBTORS_state_"))
{
dataRow["DEBTORS_state_"] = item.DEBTORS_state_;
}
if (attachVariableNames.Contains("DEBTORS_country_"))
{
dataRow["DEBTORS_country_"] = item.DEBTORS_country_;
}
if (attachVariableNames.Contains("DEBTORS_ZIP_"))
{
dataRow["DEBTORS_ZIP_"] = item.DEBTORS_ZIP_;
}
if (attachVariableNames.Contains("Account_number_"))
{
dataRow["Account_number_"] = item.Account_number_;
}
if (attachVariableNames.Contains("Debtor_liable_"))
{
dataRow["Debtor_liable_"] = item.Debtor_liable_;
}
if (attachVariableNames.Contains("Identifiable_event_code_"))
{
dataRow["Identifiable_event_code_"] = item.Identifiable_event_code_;
}
if (attachVariableNames.Contains("Fair_market_value_"))
{
dataRow["Fair_market_value_"] = item.Fair_market_value_;
}
if (attachVariableNames.Contains("Interest_included_"))
{
dataRow["Interest_included_"] = item.Interest_included_;
}
if (attachVariableNames.Contains("Recipient_phone_"))
{
dataRow["Recipient_phone_"] = item.Recipient_phone_;
}
if (attachVariableNames.Contains("DEBTORS_Address2_"))
{
dataRow["DEBTORS_Address2_"] = item.DEBTORS_Address2_;
}
if (attachVariableNames.Contains("DEBTORS_Address1_"))
{
dataRow["DEBTORS_Address1_"] = item.DEBTORS_Address1_;
}
if (attachVariableNames.Contains("Recipient_email_"))
{
dataRow["Recipient_email_"] = item.Recipient_email_;
}
if (attachVariableNames.Contains("Creditors_email_"))
{
dataRow["Creditors_email_"] = item.Creditors_email_;
}
if (attachVariableNames.Contains("CREDITORS_state_"))
{
dataRow["CREDITORS_state_"] = item.CREDITORS_state_;
}
if (attachVariableNames.Contains("CREDITORS_country_"))
{
dataRow["CREDITORS_country_"] = item.CREDITORS_country_;
}
if (attachVariableNames.Contains("CREDITORS_ZIP_code_"))
{
dataRow["CREDITORS_ZIP_code_"] = item.CREDITORS_ZIP_code_;
}

				// The row is added only after every recognised field has been set, so the table
				// holds one complete row per item, in list order.
				table.Rows.Add(dataRow);
			}
			return table;
		}
		private string GetInsertSql()
		{
			var parms = GetTableParameterColumnNames("Forms2020", "1099-C_tbl");
			var attachVariableNames = new HashSet<string>();

			foreach (var s in parms)
			{
				attachVariableNames.Add(s);
			}

			var sql_a = "INSERT INTO [Forms2020].[1099-C] (";
			var sql_b = ") SELECT ";
			sql_a += "[Id], ";
			sql_b += "[Id], ";
			  // Each recognised column is appended to both lists in the same order, so the SELECT
			  // values line up by position with the INSERT columns.
			  if (attachVariableNames.Contains("VOID_"))
			{
				sql_a += "[VOID_], ";
				sql_b += "[VOID_], ";
			}
			  if (attachVariableNames.Contains("CORRECTED_"))
			{
				sql_a += "[CORRECTED_], ";
				sql_b += "[CORRECTED_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_Name1_"))
			{
				sql_a += "[CREDITORS_Name1_], ";
				sql_b += "[CREDITORS_Name1_], ";
			}
			  if (attachVariableNames.Contains("Date_identifiable_"))
			{
				sql_a += "[Date_identifiable_], ";
				sql_b += "[Date_identifiable_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_address1_"))
			{
				sql_a += "[CREDITORS_address1_], ";
				sql_b += "[CREDITORS_address1_], ";
			}
			  if (attachVariableNames.Contains("Amount_debt_discharged_"))
			{
				sql_a += "[Amount_debt_discharged_], ";
				sql_b += "[Amount_debt_discharged_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_address2_"))
			{
				sql_a += "[CREDITORS_address2_], ";
				sql_b += "[CREDITORS_address2_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_city_"))
			{
				sql_a += "[CREDITORS_city_], ";
				sql_b += "[CREDITORS_city_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_telephone_number_"))
			{
				sql_a += "[CREDITORS_telephone_number_], ";
				sql_b += "[CREDITORS_telephone_number_], ";
			}
			  // The plain column and its _enc partner are always inserted together, matching how
			  // GetDataIntoTableValue fills them.
			  if (attachVariableNames.Contains("CREDITORS_federal_ID_no_"))
			{
				sql_a += "[CREDITORS_federal_ID_no_], ";
				sql_b += "[CREDITORS_federal_ID_no_], ";
				sql_a += "[CREDITORS_federal_ID_no__enc], ";
				sql_b += "[CREDITORS_federal_ID_no__enc], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_TIN_"))
			{
				sql_a += "[DEBTORS_TIN_], ";
				sql_b += "[DEBTORS_TIN_], ";
				sql_a += "[DEBTORS_TIN__enc], ";
				sql_b += "[DEBTORS_TIN__enc], ";
			}
			  if (attachVariableNames.Contains("Debt_description1_"))
			{
				sql_a += "[Debt_description1_], ";
				sql_b += "[Debt_description1_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Name1_"))
			{
				sql_a += "[DEBTORS_Name1_], ";
				sql_b += "[DEBTORS_Name1_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Name2_"))
			{
				sql_a += "[DEBTORS_Name2_], ";
				sql_b += "[DEBTORS_Name2_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_city_"))
			{
				sql_a += "[DEBTORS_city_], ";
				sql_b += "[DEBTORS_city_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_state_"))
			{
				sql_a += "[DEBTORS_state_], ";
				sql_b += "[DEBTORS_state_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_country_"))
			{
				sql_a += "[DEBTORS_country_], ";
				sql_b += "[DEBTORS_country_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_ZIP_"))
			{
				sql_a += "[DEBTORS_ZIP_], ";
				sql_b += "[DEBTORS_ZIP_], ";
			}
			  if (attachVariableNames.Contains("Account_number_"))
			{
				sql_a += "[Account_number_], ";
				sql_b += "[Account_number_], ";
			}
			  if (attachVariableNames.Contains("Debtor_liable_"))
			{
				sql_a += "[Debtor_liable_], ";
				sql_b += "[Debtor_liable_], ";
			}
			  if (attachVariableNames.Contains("Identifiable_event_code_"))
			{
				sql_a += "[Identifiable_event_code_], ";
				sql_b += "[Identifiable_event_code_], ";
			}
			  if (attachVariableNames.Contains("Fair_market_value_"))
			{
				sql_a += "[Fair_market_value_], ";
				sql_b += "[Fair_market_value_], ";
			}
			  if (attachVariableNames.Contains("Interest_included_"))
			{
				sql_a += "[Interest_included_], ";
				sql_b += "[Interest_included_], ";
			}
			  if (attachVariableNames.Contains("Recipient_phone_"))
			{
				sql_a += "[Recipient_phone_], ";
				sql_b += "[Recipient_phone_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Address2_"))
			{
				sql_a += "[DEBTORS_Address2_], ";
				sql_b += "[DEBTORS_Address2_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Address1_"))
			{
				sql_a += "[DEBTORS_Address1_], ";
				sql_b += "[DEBTORS_Address1_], ";
			}
			  if (attachVariableNames.Contains("Recipient_email_"))
			{
				sql_a += "[Recipient_email_], ";
				sql_b += "[Recipient_email_], ";
			}
			  if (attachVariableNames.Contains("Creditors_email_"))
			{
				sql_a += "[Creditors_email_], ";
				sql_b += "[Creditors_email_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_state_"))
			{
				sql_a += "[CREDITORS_state_], ";
				sql_b += "[CREDITORS_state_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_country_"))
			{
				sql_a += "[CREDITORS_country_], ";
				sql_b += "[CREDITORS_country_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_ZIP_code_"))
			{
				sql_a += "[CREDITORS_ZIP_code_], ";
				sql_b += "[CREDITORS_ZIP_code_], ";
			}
            
            // Both strings end with ", ", so cutting the last two characters removes the final
            // separator. Id is always present, so neither list is left empty.
            sql_a = sql_a.Substring(0, sql_a.Length - 2);
			sql_b = sql_b.Substring(0, sql_b.Length - 2);
			var sql = sql_a + sql_b;
			sql += " FROM @rows";

			return (sql);
		} // GetInsertSql
		private string GetUpdateSql()
		{
			var parms = GetTableParameterColumnNames("Forms2020", "1099-C_tbl");
			var attachVariableNames = new HashSet<string>();

			foreach (var s in parms)
			{
				attachVariableNames.Add(s);
			}

			var sql = "UPDATE a SET ";
			// Aliases a and b let one statement update the real table from the table-valued
			// parameter.
			var sql2 = " FROM [Forms2020].[1099-C] a INNER JOIN @rows b ";
			var sql3 = "ON a.[Id] = b.Id";

			  if (attachVariableNames.Contains("VOID_"))
			{
				sql += "a.[VOID_] = b.[VOID_], ";
			}
			  if (attachVariableNames.Contains("CORRECTED_"))
			{
				sql += "a.[CORRECTED_] = b.[CORRECTED_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_Name1_"))
			{
				sql += "a.[CREDITORS_Name1_] = b.[CREDITORS_Name1_], ";
			}
			  if (attachVariableNames.Contains("Date_identifiable_"))
			{
				sql += "a.[Date_identifiable_] = b.[Date_identifiable_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_address1_"))
			{
				sql += "a.[CREDITORS_address1_] = b.[CREDITORS_address1_], ";
			}
			  if (attachVariableNames.Contains("Amount_debt_discharged_"))
			{
				sql += "a.[Amount_debt_discharged_] = b.[Amount_debt_discharged_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_address2_"))
			{
				sql += "a.[CREDITORS_address2_] = b.[CREDITORS_address2_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_city_"))
			{
				sql += "a.[CREDITORS_city_] = b.[CREDITORS_city_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_telephone_number_"))
			{
				sql += "a.[CREDITORS_telephone_number_] = b.[CREDITORS_telephone_number_], ";
			}
			  // The plain and encrypted columns are updated together, so switching encryption on
			  // or off rewrites both sides of the pair.
			  if (attachVariableNames.Contains("CREDITORS_federal_ID_no_"))
			{
				sql += "a.[CREDITORS_federal_ID_no_] = b.[CREDITORS_federal_ID_no_], ";
				sql += "a.[CREDITORS_federal_ID_no__enc] = b.[CREDITORS_federal_ID_no__enc], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_TIN_"))
			{
				sql += "a.[DEBTORS_TIN_] = b.[DEBTORS_TIN_], ";
				sql += "a.[DEBTORS_TIN__enc] = b.[DEBTORS_TIN__enc], ";
			}
			  if (attachVariableNames.Contains("Debt_description1_"))
			{
				sql += "a.[Debt_description1_] = b.[Debt_description1_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Name1_"))
			{
				sql += "a.[DEBTORS_Name1_] = b.[DEBTORS_Name1_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Name2_"))
			{
				sql += "a.[DEBTORS_Name2_] = b.[DEBTORS_Name2_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_city_"))
			{
				sql += "a.[DEBTORS_city_] = b.[DEBTORS_city_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_state_"))
			{
				sql += "a.[DEBTORS_state_] = b.[DEBTORS_state_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_country_"))
			{
				sql += "a.[DEBTORS_country_] = b.[DEBTORS_country_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_ZIP_"))
			{
				sql += "a.[DEBTORS_ZIP_] = b.[DEBTORS_ZIP_], ";
			}
			  if (attachVariableNames.Contains("Account_number_"))
			{
				sql += "a.[Account_number_] = b.[Account_number_], ";
			}
			  if (attachVariableNames.Contains("Debtor_liable_"))
			{
				sql += "a.[Debtor_liable_] = b.[Debtor_liable_], ";
			}
			  if (attachVariableNames.Contains("Identifiable_event_code_"))
			{
				sql += "a.[Identifiable_event_code_] = b.[Identifiable_event_code_], ";
			}
			  if (attachVariableNames.Contains("Fair_market_value_"))
			{
				sql += "a.[Fair_market_value_] = b.[Fair_market_value_], ";
			}
			  if (attachVariableNames.Contains("Interest_included_"))
			{
				sql += "a.[Interest_included_] = b.[Interest_included_], ";
			}
			  if (attachVariableNames.Contains("Recipient_phone_"))
			{
				sql += "a.[Recipient_phone_] = b.[Recipient_phone_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Address2_"))
			{
				sql += "a.[DEBTORS_Address2_] = b.[DEBTORS_Address2_], ";
			}
			  if (attachVariableNames.Contains("DEBTORS_Address1_"))
			{
				sql += "a.[DEBTORS_Address1_] = b.[DEBTORS_Address1_], ";
			}
			  if (attachVariableNames.Contains("Recipient_email_"))
			{
				sql += "a.[Recipient_email_] = b.[Recipient_email_], ";
			}
			  if (attachVariableNames.Contains("Creditors_email_"))
			{
				sql += "a.[Creditors_email_] = b.[Creditors_email_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_state_"))
			{
				sql += "a.[CREDITORS_state_] = b.[CREDITORS_state_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_country_"))
			{
				sql += "a.[CREDITORS_country_] = b.[CREDITORS_country_], ";
			}
			  if (attachVariableNames.Contains("CREDITORS_ZIP_code_"))
			{
				sql += "a.[CREDITORS_ZIP_code_] = b.[CREDITORS_ZIP_code_], ";
			}
            
			// The trim assumes at least one assignment was appended before it.
			sql = sql.Substring(0, sql.Length - 2);
			var sql4 = sql + sql2 + sql3;

			return (sql4);
		} // GetUpdateSql
		private string GetSelectSql()
		{
			var parms = GetTableParameterColumnNames("Forms2020", "1099-C_tbl");
			var attachVariableNames = new HashSet<string>();

			foreach (var s in parms)
			{
				attachVariableNames.Add(s);
			}

			// Id is selected first and unconditionally, because FindDataObjectUsingDataRow reads
			// it from every row.
			var sql = "SELECT a.[Id], ";
			var sql2 = " FROM [Forms2020].[1099-C] a INNER JOIN @rows b ";
			var sql3 = "ON a.[Id] = b.Id";
			 
			if (attachVariableNames.Contains("VOID_"))
			{
				sql += "a.[VOID_], ";
			}
			if (attachVariableNames.Contains("CORRECTED_"))
			{
				sql += "a.[CORRECTED_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_Name1_"))
			{
				sql += "a.[CREDITORS_Name1_], ";
			}
			if (attachVariableNames.Contains("Date_identifiable_"))
			{
				sql += "a.[Date_identifiable_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_address1_"))
			{
				sql += "a.[CREDITORS_address1_], ";
			}
			if (attachVariableNames.Contains("Amount_debt_discharged_"))
			{
				sql += "a.[Amount_debt_discharged_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_address2_"))
			{
				sql += "a.[CREDITORS_address2_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_city_"))
			{
				sql += "a.[CREDITORS_city_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_telephone_number_"))
			{
				sql += "a.[CREDITORS_telephone_number_], ";
			}
			// The _enc column is selected alongside the plain one so FillObjectFromDataRow can
			// fall back to it.
			if (attachVariableNames.Contains("CREDITORS_federal_ID_no_"))
			{
				sql += "a.[CREDITORS_federal_ID_no_], ";
				sql += "a.[CREDITORS_federal_ID_no__enc], ";
			}
			if (attachVariableNames.Contains("DEBTORS_TIN_"))
			{
				sql += "a.[DEBTORS_TIN_], ";
				sql += "a.[DEBTORS_TIN__enc], ";
			}
			if (attachVariableNames.Contains("Debt_description1_"))
			{
				sql += "a.[Debt_description1_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_Name1_"))
			{
				sql += "a.[DEBTORS_Name1_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_Name2_"))
			{
				sql += "a.[DEBTORS_Name2_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_city_"))
			{
				sql += "a.[DEBTORS_city_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_state_"))
			{
				sql += "a.[DEBTORS_state_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_country_"))
			{
				sql += "a.[DEBTORS_country_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_ZIP_"))
			{
				sql += "a.[DEBTORS_ZIP_], ";
			}
			if (attachVariableNames.Contains("Account_number_"))
			{
				sql += "a.[Account_number_], ";
			}
			if (attachVariableNames.Contains("Debtor_liable_"))
			{
				sql += "a.[Debtor_liable_], ";
			}
			if (attachVariableNames.Contains("Identifiable_event_code_"))
			{
				sql += "a.[Identifiable_event_code_], ";
			}
			if (attachVariableNames.Contains("Fair_market_value_"))
			{
				sql += "a.[Fair_market_value_], ";
			}
			if (attachVariableNames.Contains("Interest_included_"))
			{
				sql += "a.[Interest_included_], ";
			}
			if (attachVariableNames.Contains("Recipient_phone_"))
			{
				sql += "a.[Recipient_phone_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_Address2_"))
			{
				sql += "a.[DEBTORS_Address2_], ";
			}
			if (attachVariableNames.Contains("DEBTORS_Address1_"))
			{
				sql += "a.[DEBTORS_Address1_], ";
			}
			if (attachVariableNames.Contains("Recipient_email_"))
			{
				sql += "a.[Recipient_email_], ";
			}
			if (attachVariableNames.Contains("Creditors_email_"))
			{
				sql += "a.[Creditors_email_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_state_"))
			{
				sql += "a.[CREDITORS_state_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_country_"))
			{
				sql += "a.[CREDITORS_country_], ";
			}
			if (attachVariableNames.Contains("CREDITORS_ZIP_code_"))
			{
				sql += "a.[CREDITORS_ZIP_code_], ";
			}
			
			// Safe to trim, since the list always holds at least a.[Id].
			sql = sql.Substring(0, sql.Length - 2);
			var sql4 = sql + sql2 + sql3;

			return (sql4);
		} // GetSelectSql
		private string GetDeleteSql()
		{
			var sql = "DELETE a ";
			var sql2 = "FROM [Forms2020].[1099-C] a INNER JOIN @rows b ";
			var sql3 = "ON a.[Id] = b.Id";
			var sql4 = sql + sql2 + sql3;
			return sql4;
		} // GetDeleteSql

		/// <summary>
		/// Returns the column names of the given user-defined table type, in declaration order.
		/// </summary>
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// Once the cache is non-empty it is returned whatever schema and type names are
			// passed. An empty query result is not cached, so the catalog is queried again on the
			// next call.
			if (_tableColumnNames.Count != 0)
			{
				return _tableColumnNames;
			}

			// A closed connection is opened here, and _connection must already be set whenever the
			// cache is still empty.
			if (_connection.State == ConnectionState.Closed)
			{
				_connection.Open();
			}
			var rows = new List<string>();

			// Ordering by column_id keeps the names in the table type's declared order, which the
			// positional mapping of table-valued parameters relies on.
			string sqlString = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

			using (var sqlCommand = new SqlCommand())
			{
				if (_transaction != null)
				{
					sqlCommand.Transaction = _transaction;
				}
				sqlCommand.Connection = _connection;
				sqlCommand.CommandType = CommandType.Text;
				sqlCommand.CommandText = sqlString;
				sqlCommand.Parameters.AddWithValue("tableTypeName", tableTypeName);
				sqlCommand.Parameters.AddWithValue("schemaName", schemaName);

				using(var da = new SqlDataAdapter(sqlCommand))
				{
					var ds = new DataSet();
					da.Fill(ds);
					var dt = ds.Tables[0];
					foreach (DataRow row in dt.Rows)
					{
						rows.Add(row["ColumnName"].ToString());
					}
				}
			}

			// Storing the list fills the static cache that every later call in the process reads.
			_tableColumnNames = rows;
			return rows;
		}

		/// <summary>
		/// Being static, this cache is shared by every instance of the class.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();

	} // 1099-C_DatabaseOperations - class

} // FireFormData.Forms2020 - namespace
