/*
 * Moves Form 1098 records for 2020 between in-memory IForm1098 objects and the [Forms2020].[1098]
 * table, using a table-valued parameter named @rows of type Forms2020.1098_tbl for every
 * operation. Each public operation first checks that SetConnection ran, then builds its SQL and
 * the @rows table from the column list of that table type. That list is read once from the
 * database and kept in a static cache. Insert, Update and Delete run a non-query. Select joins the
 * table to @rows on Id and copies the returned columns back onto the caller's objects, which are
 * matched by Id through a dictionary filled just before the query. Tax ID values can go through
 * the optional encrypt and decrypt functions on the way in and out.
 */
namespace FireFormData.Forms2020
{
    using System.Collections.Generic;
    using System.Linq;
    using System;
    using System.Data;
    using System.Data.SqlClient;
    using System.Data.Common;
    using System.Reflection;
    using FireFormCode;
    using FireFormInterfaces;
    using FireFormInterfaces.Forms2020;
    
    /// <summary>
    /// Operations class for form type 1098 and year 2020. SetConnection must be called before
    /// Select, Insert, Update or Delete, and SetEncryptionMethods may be called to turn on
    /// encryption of the two TIN columns. Instance state, meaning the connection, the transaction,
    /// the Id dictionary and the crypto functions, is kept between calls. The column-name cache is
    /// static, so all instances share it.
    /// </summary>
    [FormType("1098")]
    [FormYear((short)2020)]
    [DataOperations]
    public class _1098_DatabaseOperations : IDatabaseOperations
    {
        private delegate void SetSqlParameters(SqlParameterCollection parameters, IForm1098 data);

        /// <summary>
        /// Assigned by SetConnection. CheckConnection treats null as "not configured", and the
        /// Execute helpers open it if it is closed.
        /// </summary>
        private SqlConnection _connection;
        /// <summary>
        /// Optional. When non-null it is attached to every command this class creates, so the
        /// statements run inside the caller's transaction.
        /// </summary>
        private SqlTransaction _transaction;

        /// <summary>
        /// Maps Id to the caller's object so that rows returned by Select can be written back onto
        /// the matching instance. It is replaced on every Select, Update and Delete.
        /// </summary>
        private Dictionary<long, IForm1098> _IdDataObjectDict = new Dictionary<long, IForm1098>();
        private Dictionary<Guid, IForm1098> _ObjectIdDataObjectDict = new Dictionary<Guid, IForm1098>();

        /// <summary>
        /// When set, GetDataIntoTableValue stores each TIN in its __enc column and writes an empty
        /// string to the plain column.
        /// </summary>
        private Func<string, string> _encrypt;
        /// <summary>
        /// When set, FillObjectFromDataRow falls back to decrypting the __enc column whenever the
        /// plain TIN column is blank.
        /// </summary>
        private Func<string, string> _decrypt;
        
        /// <summary>
        /// Either function may be null, and each direction is checked on its own. A null encrypt
        /// writes TINs in plain text, and a null decrypt reads only the plain column.
        /// </summary>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            _encrypt = encrypt;
            _decrypt = decrypt;
        }

        /// <summary>
        /// Called to let the operations class know about the database connection that
        /// will be used for this batch. It should never be null.
        /// </summary>
        /// <param name="connection">database connection object to use</param>
        public void SetConnection(IDatabaseConnection connection)
        {
            // Only the inner connection and transaction are kept. The IDatabaseConnection wrapper
            // itself is not stored.
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }

        /// <summary>
        /// Reads the stored values for each given form back into the same objects, matched by Id.
        /// Items that are not IForm1098 are dropped. Objects whose Id has no row in the table are
        /// left unchanged.
        /// </summary>
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            CheckConnection();
            var sql = GetSelectSql();
            // The dictionary must be filled before ExecuteData runs, because ExecuteData maps each
            // result row to an object through it. Duplicate Ids in the input make ToDictionary
            // throw here, before any SQL runs, and that exception leaves Select uncaught.
            FillDictionary(ChangeListType(dataItems));
            // ChangeListType is called a second time here, which produces a new list holding the
            // same object references that were just put in the dictionary.
            var isOk = ExecuteData(ChangeListType(dataItems), sql);

            return isOk;
        }

        /// <summary>
        /// Inserts one row per IForm1098 item, with the Id values taken from the objects. SQL
        /// errors come back in the result rather than being thrown.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            CheckConnection();
            var sql = GetInsertSql();
            var isOk = ExecuteSql(ChangeListType(dataItems), sql);

            return isOk;
        }

        /// <summary>
        /// Overwrites every column of the table type except Id for rows whose Id matches an item.
        /// Rows with no matching Id are not touched.
        /// </summary>
        public DatabaseOperationResult Update(List<object> dataItems)
        {
            CheckConnection();
            var sql = GetUpdateSql();
            FillDictionary(ChangeListType(dataItems));
            var isOk = ExecuteSql(ChangeListType(dataItems), sql);

            return isOk;
        }

        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            CheckConnection();
            var sql = GetDeleteSql();
            FillDictionary(ChangeListType(dataItems));
            var isOk = ExecuteSql(ChangeListType(dataItems), sql);

            return isOk;
        }

        /// <summary>
        /// Keeps only the elements whose runtime type implements IForm1098 and casts them,
        /// preserving their order. Other elements are dropped without error. A null element makes
        /// GetType throw a NullReferenceException.
        /// </summary>
        private List<IForm1098> ChangeListType(List<object> objects)
        {
            Type type = typeof(IForm1098);
            List<IForm1098> newList = objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (IForm1098)q).ToList();

            return newList;
        }

        /// <summary>
        /// Applies the same filter as ChangeListType but returns the elements as objects, so a
        /// caller can see which items this class will act on.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(IForm1098);
            List<object> newList = objects.Where(q => type.IsAssignableFrom(q.GetType())).ToList();

            return newList;
        }

        /// <summary>
        /// Guard used by all four public operations. It throws a plain Exception if SetConnection
        /// was never called or was given a wrapper whose Connection was null.
        /// </summary>
        private void CheckConnection()
        {
            if (_connection == null)
            {
                throw new Exception("SetConnection must be called before other methods");
            }
        }

        /// <summary>
        /// Empties the current Id dictionary instance. FillDictionary then replaces that instance
        /// with a new one.
        /// </summary>
        private void ClearDictionaries()
        {
            _IdDataObjectDict.Clear();
        }

        /// <summary>
        /// Rebuilds the Id map from the given items. Each Id must be unique, otherwise ToDictionary
        /// throws an ArgumentException.
        /// </summary>
        private void FillDictionary(List<IForm1098> dataItems)
        {
            ClearDictionaries();

            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }

        private DatabaseOperationResult ExecuteData(List<IForm1098> dataItems, string sql)
        {
            // Open database connection if it is closed
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }

            DatabaseOperationResult isOk;

            using (SqlCommand command = new SqlCommand())
            {
                if (_transaction != null)
                {
                    // When a transaction exists, SqlClient needs the command to be enlisted in it
                    // before the command can run on that connection.
                    command.Transaction = _transaction;
                }
                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;
                DataTable dataValue = GetDataIntoTableValue(dataItems);

                // Structured parameter: the DataTable is sent as a table-valued parameter of the
                // user-defined table type Forms2020.1098_tbl. The generated SQL refers to it as
                // @rows.
                SqlParameter prm = new SqlParameter("@rows", SqlDbType.Structured)
                {
                    Value = dataValue,
                    TypeName = "Forms2020.1098_tbl"
                };

                command.Parameters.Add(prm);

                try
                {
                    using (var adapter = new SqlDataAdapter(command))
                    {
                        var dataSet = new DataSet();

                        // The SELECT produces a single result set, so Tables[0] holds all the
                        // joined rows.
                        adapter.Fill(dataSet);

                        var dataTable = dataSet.Tables[0];
                        
                        foreach (DataRow row in dataTable.Rows)
                        {
                            // Every returned Id came from @rows through the inner join, so a
                            // lookup miss only happens if the dictionary no longer matches the
                            // list that was sent. That case throws, and the catch below turns it
                            // into a failed result.
                            var dataObject = FindDataObjectUsingDataRow(row);

                            if (dataObject == null)
                            {
                                throw new Exception("Value not found when mapping results");
                            }

                            // Copies the row onto the object in place. The caller sees the new
                            // values through the references it passed in.
                            FillObjectFromDataRow(row, dataObject);
                        }
                    }

                    isOk = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception exception)
                {
                    isOk = new DatabaseOperationResult(false, exception, sql);
                }
            }

            return isOk;
        }

        /// <summary>
        /// Reads Id with a direct cast, so the column must be a non-null bigint. Returns null when
        /// the Id is not in the map.
        /// </summary>
        private IForm1098 FindDataObjectUsingDataRow(DataRow row)
        {
            var Id = (long)row["Id"];
            if (_IdDataObjectDict.ContainsKey(Id))
            {
                return _IdDataObjectDict[Id];
            }

            return null;
        }

        /// <summary>
        /// Sets each property whose name appears among the table type columns. It checks the same
        /// names GetSelectSql selected, so every column read here is present in the row.
        /// Field&lt;T&gt; returns null for DBNull when T is a reference or nullable type.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, IForm1098 dataObject)
        {
            // The column list is cached after the first call, but the HashSet is rebuilt for every
            // row.
            var columnNames = GetTableParameterColumnNames("Forms2020", "1098_tbl");
            var lookup = new HashSet<string>();
            foreach (var columnName in columnNames)
            {
                lookup.Add(columnName);
            }

            dataObject.Id = (long)row["Id"];
            if (lookup.Contains("LENDERS_TIN_"))
            {
                // With decrypt available, a non-blank plain column is used as it is. Only a blank,
                // null or whitespace plain value falls back to decrypting the __enc column. This
                // lets rows written while encryption was off still read correctly.
                if (_decrypt != null)
                {
                    if (!String.IsNullOrWhiteSpace(row.Field<string>("LENDERS_TIN_")))
                    {
                        // The value from the plain column is returned without decryption.
                        dataObject.LENDERS_TIN_ = row.Field<string>("LENDERS_TIN_");
                    }
                    else
                    {
                        // Reached when the plain column is blank. The __enc value, which may
                        // itself be null, goes straight to the decrypt function.
                        dataObject.LENDERS_TIN_ = _decrypt(row.Field<string>("LENDERS_TIN__enc"));
                    }
                }
                else
                {
                    // With no decrypt function the __enc column is ignored, even when the plain
                    // column is empty.
                    dataObject.LENDERS_TIN_ = row.Field<string>("LENDERS_TIN_");
                }
            }
            if (lookup.Contains("LENDERS_name1_"))
            {
                dataObject.LENDERS_name1_ = row.Field<string>("LENDERS_name1_");
            }
            if (lookup.Contains("LENDERS_street_address1_"))
            {
                dataObject.LENDERS_street_address1_ = row.Field<string>("LENDERS_street_address1_");
            }
            if (lookup.Contains("LENDERS_street_address2_"))
            {
                dataObject.LENDERS_street_address2_ = row.Field<string>("LENDERS_street_address2_");
            }
            if (lookup.Contains("LENDERS_city_"))
            {
                dataObject.LENDERS_city_ = row.Field<string>("LENDERS_city_");
            }
            if (lookup.Contains("LENDERS_state_"))
            {
                dataObject.LENDERS_state_ = row.Field<string>("LENDERS_state_");
            }
            if (lookup.Contains("LENDERS_country_"))
            {
                dataObject.LENDERS_country_ = row.Field<string>("LENDERS_country_");
            }
            if (lookup.Contains("LENDERS_postal_code_"))
            {
                dataObject.LENDERS_postal_code_ = row.Field<string>("LENDERS_postal_code_");
            }
            if (lookup.Contains("LENDERS_telephone_number_"))
            {
                dataObject.LENDERS_telephone_number_ = row.Field<string>("LENDERS_telephone_number_");
            }
            if (lookup.Contains("LENDERS_email_"))
            {
                dataObject.LENDERS_email_ = row.Field<string>("LENDERS_email_");
            }
            if (lookup.Contains("BORROWERS_TIN_"))
            {
                // Same rule as the lender TIN: the plain value wins when it is non-blank, and
                // otherwise the __enc column is decrypted.
                if (_decrypt != null)
                {
                    if (!String.IsNullOrWhiteSpace(row.Field<string>("BORROWERS_TIN_")))
                    {
                        dataObject.BORROWERS_TIN_ = row.Field<string>("BORROWERS_TIN_");
                    }
                    else
                    {
                        dataObject.BORROWERS_TIN_ = _decrypt(row.Field<string>("BORROWERS_TIN__enc"));
                    }
                }
                else
                {
                    dataObject.BORROWERS_TIN_ = row.Field<string>("BORROWERS_TIN_");
                }
            }
            if (lookup.Contains("BORROWERS_name1_"))
            {
                dataObject.BORROWERS_name1_ = row.Field<string>("BORROWERS_name1_");
            }
            if (lookup.Contains("BORROWERS_name2_"))
            {
                dataObject.BORROWERS_name2_ = row.Field<string>("BORROWERS_name2_");
            }
            if (lookup.Contains("BORROWERS_address1_"))
            {
                dataObject.BORROWERS_address1_ = row.Field<string>("BORROWERS_address1_");
            }
            if (lookup.Contains("BORROWERS_address2_"))
            {
                dataObject.BORROWERS_address2_ = row.Field<string>("BORROWERS_address2_");
            }
            if (lookup.Contains("BORROWERS_city_"))
            {
                dataObject.BORROWERS_city_ = row.Field<string>("BORROWERS_city_");
            }
            if (lookup.Contains("BORROWERS_state_"))
            {
                dataObject.BORROWERS_state_ = row.Field<string>("BORROWERS_state_");
            }
            if (lookup.Contains("BORROWERS_country_"))
            {
                dataObject.BORROWERS_country_ = row.Field<string>("BORROWERS_country_");
            }
            if (lookup.Contains("BORROWERS_ZIP_"))
            {
                dataObject.BORROWERS_ZIP_ = row.Field<string>("BORROWERS_ZIP_");
            }
            // Lookup uses the default case-sensitive string comparer, so this mixed-case name must
            // match the casing in the table type exactly, just like the upper-case BORROWERS_
            // names.
            if (lookup.Contains("Borrowers_phone_"))
            {
                dataObject.Borrowers_phone_ = row.Field<string>("Borrowers_phone_");
            }
            if (lookup.Contains("Borrowers_email_"))
            {
                dataObject.Borrowers_email_ = row.Field<string>("Borrowers_email_");
            }
            if (lookup.Contains("Mortgage_interest_"))
            {
                dataObject.Mortgage_interest_ = row.Field<decimal?>("Mortgage_interest_");
            }
            if (lookup.Contains("Outstanding_mortgage_"))
            {
                dataObject.Outstanding_mortgage_ = row.Field<decimal?>("Outstanding_mortgage_");
            }
            if (lookup.Contains("Mortgage_origination_date_"))
            {
                dataObject.Mortgage_origination_date_ = row.Field<DateTime?>("Mortgage_origination_date_");
            }
            if (lookup.Contains("Refund_overpaid_interest_"))
            {
                dataObject.Refund_overpaid_interest_ = row.Field<decimal?>("Refund_overpaid_interest_");
            }
            if (lookup.Contains("Mortgage_insurance_premiums_"))
            {
                dataObject.Mortgage_insurance_premiums_ = row.Field<decimal?>("Mortgage_insurance_premiums_");
            }
            if (lookup.Contains("Points_paid_"))
            {
                dataObject.Points_paid_ = row.Field<decimal?>("Points_paid_");
            }
            if (lookup.Contains("address_securing_property_"))
            {
                dataObject.address_securing_property_ = row.Field<bool?>("address_securing_property_");
            }
            if (lookup.Contains("Description_property1_"))
            {
                dataObject.Description_property1_ = row.Field<string>("Description_property1_");
            }
            if (lookup.Contains("Number_properties_"))
            {
                dataObject.Number_properties_ = row.Field<int?>("Number_properties_");
            }
            if (lookup.Contains("Other1_a"))
            {
                dataObject.Other1_a = row.Field<string>("Other1_a");
            }
            if (lookup.Contains("Mortgage_acquisition_date_"))
            {
                dataObject.Mortgage_acquisition_date_ = row.Field<DateTime?>("Mortgage_acquisition_date_");
            }
            if (lookup.Contains("Account_number_"))
            {
                dataObject.Account_number_ = row.Field<string>("Account_number_");
            }
            if (lookup.Contains("CORRECTED_"))
            {
                dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
            }
            if (lookup.Contains("VOID_"))
            {
                dataObject.VOID_ = row.Field<bool?>("VOID_");
            }
        }

        private DatabaseOperationResult ExecuteSql(List<IForm1098> dataItems, string sql)
        {
            // Open database connection if it is closed
            if (_connection.State == ConnectionState.Closed)
            {
                // The connection is opened if needed and left open afterwards, for the caller or
                // later commands to use.
                _connection.Open();
            }

            DatabaseOperationResult isOk;

            // Write to the database
            using (SqlCommand command = new SqlCommand())
            {
                if (_transaction != null)
                {
                    command.Transaction = _transaction;
                }
                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;
                DataTable dataValue = GetDataIntoTableValue(dataItems);

                SqlParameter prm = new SqlParameter("@rows", SqlDbType.Structured)
                {
                    Value = dataValue,
                    TypeName = "Forms2020.1098_tbl"
                };

                command.Parameters.Add(prm);

                try
                {
                    // A single round trip applies the statement to every row in @rows at once, and
                    // not one command per item.
                    command.ExecuteNonQuery();

                    isOk = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception exception)
                {
                    isOk = new DatabaseOperationResult(false, exception, sql);
                }
            }

            return isOk;
        }

        private DataTable GetDataIntoTableValue(List<IForm1098> dataItems)
        {
            DataTable dataTable = new DataTable();
            // Values are converted to text with invariant formatting, whatever the process culture.
            InvariantText.Attach(dataTable);
            var columnNames = GetTableParameterColumnNames("Forms2020", "1098_tbl");
            var lookup = new HashSet<string>();
            foreach (var columnName in columnNames)
            {
                // Added with no type argument, so every column is a string column. Values are
                // stored as text and SQL Server converts them to the table type column types.
                dataTable.Columns.Add(columnName);
                lookup.Add(columnName);
            }

            foreach (var dataItem in dataItems)
            {
                DataRow row = dataTable.NewRow();
                // The table type must have an Id column, otherwise this indexer throws before any
                // SQL is sent.
                row["Id"] = dataItem.Id;
                
                // Each property is copied only if the table type has a column of that exact name.
                // If the type lacks a column the value is left out, and any type column not
                // assigned here stays DBNull.
                if (lookup.Contains("Other1_a"))
                {
                    row["Other1_a"] = dataItem.Other1_a;
                }
                if (lookup.Contains("LENDERS_email_"))
                {
                    row["LENDERS_email_"] = dataItem.LENDERS_email_;
                }
                if (lookup.Contains("Borrowers_phone_"))
                {
                    row["Borrowers_phone_"] = dataItem.Borrowers_phone_;
                }
                if (lookup.Contains("Borrowers_email_"))
                {
                    row["Borrowers_email_"] = dataItem.Borrowers_email_;
                }
                if (lookup.Contains("LENDERS_country_"))
                {
                    row["LENDERS_country_"] = dataItem.LENDERS_country_;
                }
                if (lookup.Contains("LENDERS_state_"))
                {
                    row["LENDERS_state_"] = dataItem.LENDERS_state_;
                }
                if (lookup.Contains("LENDERS_street_address2_"))
                {
                    row["LENDERS_street_address2_"] = dataItem.LENDERS_street_address2_;
                }
                if (lookup.Contains("LENDERS_street_address1_"))
                {
                    row["LENDERS_street_address1_"] = dataItem.LENDERS_street_address1_;
                }
                if (lookup.Contains("Mortgage_origination_date_"))
                {
                    row["Mortgage_origination_date_"] = dataItem.Mortgage_origination_date_;
                }
                if (lookup.Contains("Mortgage_acquisition_date_"))
                {
                    row["Mortgage_acquisition_date_"] = dataItem.Mortgage_acquisition_date_;
                }
                if (lookup.Contains("Description_property1_"))
                {
                    row["Description_property1_"] = dataItem.Description_property1_;
                }
                if (lookup.Contains("Points_paid_"))
                {
                    row["Points_paid_"] = dataItem.Points_paid_;
                }
                if (lookup.Contains("LENDERS_telephone_number_"))
                {
                    row["LENDERS_telephone_number_"] = dataItem.LENDERS_telephone_number_;
                }
                if (lookup.Contains("LENDERS_postal_code_"))
                {
                    row["LENDERS_postal_code_"] = dataItem.LENDERS_postal_code_;
                }
                if (lookup.Contains("Account_number_"))
                {
                    row["Account_number_"] = dataItem.Account_number_;
                }
                if (lookup.Contains("Number_properties_"))
                {
                    row["Number_properties_"] = dataItem.Number_properties_;
                }
                if (lookup.Contains("BORROWERS_address1_"))
                {
                    row["BORROWERS_address1_"] = dataItem.BORROWERS_address1_;
                }
                if (lookup.Contains("address_securing_property_"))
                {
                    row["address_securing_property_"] = dataItem.address_securing_property_;
                }
                if (lookup.Contains("Refund_overpaid_interest_"))
                {
                    row["Refund_overpaid_interest_"] = dataItem.Refund_overpaid_interest_;
                }
                if (lookup.Contains("Mortgage_insurance_premiums_"))
                {
                    row["Mortgage_insurance_premiums_"] = dataItem.Mortgage_insurance_premiums_;
                }
                if (lookup.Contains("Outstanding_mortgage_"))
                {
                    row["Outstanding_mortgage_"] = dataItem.Outstanding_mortgage_;
                }
                if (lookup.Contains("Mortgage_interest_"))
                {
                    row["Mortgage_interest_"] = dataItem.Mortgage_interest_;
                }
                // The table type must also declare BORROWERS_TIN__enc whenever it declares
                // BORROWERS_TIN_, because both cells are written here and a missing column makes
                // the DataRow indexer throw.
                if (lookup.Contains("BORROWERS_TIN_"))
                {
                    if (_encrypt != null)
                    {
                        // With encryption on, the plain column is stored empty, so on read
                        // FillObjectFromDataRow finds it blank and decrypts the __enc value.
                        row["BORROWERS_TIN_"] = String.Empty;
                        row["BORROWERS_TIN__enc"] = _encrypt(dataItem.BORROWERS_TIN_);
                    }
                    else
                    {
                        // With encryption off, __enc is stored empty, and the plain value is what
                        // FillObjectFromDataRow returns.
                        row["BORROWERS_TIN_"] = dataItem.BORROWERS_TIN_;
                        row["BORROWERS_TIN__enc"] = String.Empty;
                    }
                }
                if (lookup.Contains("BORROWERS_ZIP_"))
                {
                    row["BORROWERS_ZIP_"] = dataItem.BORROWERS_ZIP_;
                }
                if (lookup.Contains("BORROWERS_country_"))
                {
                    row["BORROWERS_country_"] = dataItem.BORROWERS_country_;
                }
                if (lookup.Contains("BORROWERS_state_"))
                {
                    row["BORROWERS_state_"] = dataItem.BORROWERS_state_;
                }
                if (lookup.Contains("BORROWERS_city_"))
                {
                    row["BORROWERS_city_"] = dataItem.BORROWERS_city_;
                }
                if (lookup.Contains("BORROWERS_address2_"))
                {
                    row["BORROWERS_address2_"] = dataItem.BORROWERS_address2_;
                }
                if (lookup.Contains("LENDERS_name1_"))
                {
                    row["LENDERS_name1_"] = dataItem.LENDERS_name1_;
                }
                if (lookup.Contains("BORROWERS_name1_"))
                {
                    row["BORROWERS_name1_"] = dataItem.BORROWERS_name1_;
                }
                // Same pairing as the borrower TIN: LENDERS_TIN__enc must exist alongside
                // LENDERS_TIN_, and exactly one of the two receives the value.
                if (lookup.Contains("LENDERS_TIN_"))
                {
                    if (_encrypt != null)
                    {
                        row["LENDERS_TIN_"] = String.Empty;
                        row["LENDERS_TIN__enc"] = _encrypt(dataItem.LENDERS_TIN_);
                    }
                    else
                    {
                        row["LENDERS_TIN_"] = dataItem.LENDERS_TIN_;
                        row["LENDERS_TIN__enc"] = String.Empty;
                    }
                }
                if (lookup.Contains("LENDERS_city_"))
                {
                    row["LENDERS_city_"] = dataItem.LENDERS_city_;
                }
                if (lookup.Contains("CORRECTED_"))
                {
                    row["CORRECTED_"] = dataItem.CORRECTED_;
                }
                if (lookup.Contains("VOID_"))
                {
                    // A VOID_ with no value is written as an explicit DBNull, so the cell is null
                    // and not the text of an empty nullable.
                    if (dataItem.VOID_.HasValue)
                    {
                        row["VOID_"] = dataItem.VOID_;
                    }
                    else
                    {
                        row["VOID_"] = DBNull.Value;
                    }
                }
                if (lookup.Contains("BORROWERS_name2_"))
                {
                    row["BORROWERS_name2_"] = dataItem.BORROWERS_name2_;
                }

                // Rows are added in input order, one per item. Duplicate Ids are not checked here,
                // so Insert can send them through.
                dataTable.Rows.Add(row);
            }

            return dataTable;
        }

        private string GetInsertSql()
        {
            var columnNames = GetTableParameterColumnNames("Forms2020", "1098_tbl");
            var lookup = new HashSet<string>();
            foreach (var columnName in columnNames)
            {
                lookup.Add(columnName);
            }

            string sql1 = "INSERT INTO [Forms2020].[1098] (";
            string sql2 = ") SELECT ";

            // Id is always included, so the rows keep the Ids already set on the objects.
            sql1 += "[Id], ";
            sql2 += "[Id], ";

            if (lookup.Contains("Other1_a"))
            {
                sql1 += "[Other1_a], ";
                sql2 += "[Other1_a], ";
            }
            if (lookup.Contains("LENDERS_email_"))
            {
                sql1 += "[LENDERS_email_], ";
                sql2 += "[LENDERS_email_], ";
            }
            if (lookup.Contains("Borrowers_phone_"))
            {
                sql1 += "[Borrowers_phone_], ";
                sql2 += "[Borrowers_phone_], ";
            }
            if (lookup.Contains("Borrowers_email_"))
            {
                sql1 += "[Borrowers_email_], ";
                sql2 += "[Borrowers_email_], ";
            }
            if (lookup.Contains("LENDERS_country_"))
            {
                sql1 += "[LENDERS_country_], ";
                sql2 += "[LENDERS_country_], ";
            }
            if (lookup.Contains("LENDERS_state_"))
            {
                sql1 += "[LENDERS_state_], ";
                sql2 += "[LENDERS_state_], ";
            }
            if (lookup.Contains("LENDERS_street_address2_"))
            {
                sql1 += "[LENDERS_street_address2_], ";
                sql2 += "[LENDERS_street_address2_], ";
            }
            if (lookup.Contains("LENDERS_street_address1_"))
            {
                sql1 += "[LENDERS_street_address1_], ";
                sql2 += "[LENDERS_street_address1_], ";
            }
            if (lookup.Contains("Mortgage_origination_date_"))
            {
                sql1 += "[Mortgage_origination_date_], ";
                sql2 += "[Mortgage_origination_date_], ";
            }
            if (lookup.Contains("Mortgage_acquisition_date_"))
            {
                sql1 += "[Mortgage_acquisition_date_], ";
                sql2 += "[Mortgage_acquisition_date_], ";
            }
            if (lookup.Contains("Description_property1_"))
            {
                sql1 += "[Description_property1_], ";
                sql2 += "[Description_property1_], ";
            }
            if (lookup.Contains("Points_paid_"))
            {
                sql1 += "[Points_paid_], ";
                sql2 += "[Points_paid_], ";
            }
            if (lookup.Contains("LENDERS_telephone_number_"))
            {
                sql1 += "[LENDERS_telephone_number_], ";
                sql2 += "[LENDERS_telephone_number_], ";
            }
            if (lookup.Contains("LENDERS_postal_code_"))
            {
                sql1 += "[LENDERS_postal_code_], ";
                sql2 += "[LENDERS_postal_code_], ";
            }
            if (lookup.Contains("Account_number_"))
            {
                sql1 += "[Account_number_], ";
                sql2 += "[Account_number_], ";
            }
            if (lookup.Contains("Number_properties_"))
            {
                sql1 += "[Number_properties_], ";
                sql2 += "[Number_properties_], ";
            }
            if (lookup.Contains("BORROWERS_address1_"))
            {
                sql1 += "[BORROWERS_address1_], ";
                sql2 += "[BORROWERS_address1_], ";
            }
            if (lookup.Contains("address_securing_property_"))
            {
                sql1 += "[address_securing_property_], ";
                sql2 += "[address_securing_property_], ";
            }
            if (lookup.Contains("Refund_overpaid_interest_"))
            {
                sql1 += "[Refund_overpaid_interest_], ";
                sql2 += "[Refund_overpaid_interest_], ";
            }
            if (lookup.Contains("Mortgage_insurance_premiums_"))
            {
                sql1 += "[Mortgage_insurance_premiums_], ";
                sql2 += "[Mortgage_insurance_premiums_], ";
            }
            if (lookup.Contains("Outstanding_mortgage_"))
            {
                sql1 += "[Outstanding_mortgage_], ";
                sql2 += "[Outstanding_mortgage_], ";
            }
            if (lookup.Contains("Mortgage_interest_"))
            {
                sql1 += "[Mortgage_interest_], ";
                sql2 += "[Mortgage_interest_], ";
            }
            // The TIN adds two columns, the plain one and __enc, because GetDataIntoTableValue
            // fills exactly one of them and blanks the other.
            if (lookup.Contains("BORROWERS_TIN_"))
            {
                sql1 += "[BORROWERS_TIN_], ";
                sql2 += "[BORROWERS_TIN_], ";
                sql1 += "[BORROWERS_TIN__enc], ";
                sql2 += "[BORROWERS_TIN__enc], ";
            }
            if (lookup.Contains("BORROWERS_ZIP_"))
            {
                sql1 += "[BORROWERS_ZIP_], ";
                sql2 += "[BORROWERS_ZIP_], ";
            }
            if (lookup.Contains("BORROWERS_country_"))
            {
                sql1 += "[BORROWERS_country_], ";
                sql2 += "[BORROWERS_country_], ";
            }
            if (lookup.Contains("BORROWERS_state_"))
            {
                sql1 += "[BORROWERS_state_], ";
                sql2 += "[BORROWERS_state_], ";
            }
            if (lookup.Contains("BORROWERS_city_"))
            {
                sql1 += "[BORROWERS_city_], ";
                sql2 += "[BORROWERS_city_], ";
            }
            if (lookup.Contains("BORROWERS_address2_"))
            {
                sql1 += "[BORROWERS_address2_], ";
                sql2 += "[BORROWERS_address2_], ";
            }
            if (lookup.Contains("LENDERS_name1_"))
            {
                sql1 += "[LENDERS_name1_], ";
                sql2 += "[LENDERS_name1_], ";
            }
            if (lookup.Contains("BORROWERS_name1_"))
            {
                sql1 += "[BORROWERS_name1_], ";
                sql2 += "[BORROWERS_name1_], ";
            }
            if (lookup.Contains("LENDERS_TIN_"))
            {
                sql1 += "[LENDERS_TIN_], ";
                sql2 += "[LENDERS_TIN_], ";
                sql1 += "[LENDERS_TIN__enc], ";
                sql2 += "[LENDERS_TIN__enc], ";
            }
            if (lookup.Contains("LENDERS_city_"))
            {
                sql1 += "[LENDERS_city_], ";
                sql2 += "[LENDERS_city_], ";
            }
            if (lookup.Contains("CORRECTED_"))
            {
                sql1 += "[CORRECTED_], ";
                sql2 += "[CORRECTED_], ";
            }
            if (lookup.Contains("VOID_"))
            {
                sql1 += "[VOID_], ";
                sql2 += "[VOID_], ";
            }
            if (lookup.Contains("BORROWERS_name2_"))
            {
                sql1 += "[BORROWERS_name2_], ";
                sql2 += "[BORROWERS_name2_], ";
            }
            // Each fragment ends with ", ", and dropping the last two characters removes the
            // trailing separator. With only Id and VOID_, sql1 "…([Id], [VOID_], " becomes
            // "…([Id], [VOID_]", giving "INSERT INTO [Forms2020].[1098] ([Id], [VOID_]) SELECT
            // [Id], [VOID_] FROM @rows".
            sql1 = sql1.Substring(0, sql1.Length - 2);
            sql2 = sql2.Substring(0, sql2.Length - 2);
            var sql = sql1 + sql2 + " FROM @rows";
            return sql;
        }



        private string GetUpdateSql()
        {
            var columnNames = GetTableParameterColumnNames("Forms2020", "1098_tbl");
            var lookup = new HashSet<string>();
            foreach (var columnName in columnNames)
            {
                lookup.Add(columnName);
            }

            string sql1 = "UPDATE a SET ";
            string sql2 = " FROM [Forms2020].[1098] a INNER JOIN @rows b ";
            string sql3 = "ON a.[Id] = b.Id";
            if (lookup.Contains("Other1_a"))
            {
                sql1 += "a.[Other1_a] = b.[Other1_a], ";
            }
            if (lookup.Contains("LENDERS_email_"))
            {
                sql1 += "a.[LENDERS_email_] = b.[LENDERS_email_], ";
            }
            if (lookup.Contains("Borrowers_phone_"))
            {
                sql1 += "a.[Borrowers_phone_] = b.[Borrowers_phone_], ";
            }
            if (lookup.Contains("Borrowers_email_"))
            {
                sql1 += "a.[Borrowers_email_] = b.[Borrowers_email_], ";
            }
            if (lookup.Contains("LENDERS_country_"))
            {
                sql1 += "a.[LENDERS_country_] = b.[LENDERS_country_], ";
            }
            if (lookup.Contains("LENDERS_state_"))
            {
                sql1 += "a.[LENDERS_state_] = b.[LENDERS_state_], ";
            }
            if (lookup.Contains("LENDERS_street_address2_"))
            {
                sql1 += "a.[LENDERS_street_address2_] = b.[LENDERS_street_address2_], ";
            }
            if (lookup.Contains("LENDERS_street_address1_"))
            {
                sql1 += "a.[LENDERS_street_address1_] = b.[LENDERS_street_address1_], ";
            }
            if (lookup.Contains("Mortgage_origination_date_"))
            {
                sql1 += "a.[Mortgage_origination_date_] = b.[Mortgage_origination_date_], ";
            }
            if (lookup.Contains("Mortgage_acquisition_date_"))
            {
                sql1 += "a.[Mortgage_acquisition_date_] = b.[Mortgage_acquisition_date_], ";
            }
            if (lookup.Contains("Description_property1_"))
            {
                sql1 += "a.[Description_property1_] = b.[Description_property1_], ";
            }
            if (lookup.Contains("Points_paid_"))
            {
                sql1 += "a.[Points_paid_] = b.[Points_paid_], ";
            }
            if (lookup.Contains("LENDERS_telephone_number_"))
            {
                sql1 += "a.[LENDERS_telephone_number_] = b.[LENDERS_telephone_number_], ";
            }
            if (lookup.Contains("LENDERS_postal_code_"))
            {
                sql1 += "a.[LENDERS_postal_code_] = b.[LENDERS_postal_code_], ";
            }
            if (lookup.Contains("Account_number_"))
            {
                sql1 += "a.[Account_number_] = b.[Account_number_], ";
            }
            if (lookup.Contains("Number_properties_"))
            {
                sql1 += "a.[Number_properties_] = b.[Number_properties_], ";
            }
            if (lookup.Contains("BORROWERS_address1_"))
            {
                sql1 += "a.[BORROWERS_address1_] = b.[BORROWERS_address1_], ";
            }
            if (lookup.Contains("address_securing_property_"))
            {
                sql1 += "a.[address_securing_property_] = b.[address_securing_property_], ";
            }
            if (lookup.Contains("Refund_overpaid_interest_"))
            {
                sql1 += "a.[Refund_overpaid_interest_] = b.[Refund_overpaid_interest_], ";
            }
            if (lookup.Contains("Mortgage_insurance_premiums_"))
            {
                sql1 += "a.[Mortgage_insurance_premiums_] = b.[Mortgage_insurance_premiums_], ";
            }
            if (lookup.Contains("Outstanding_mortgage_"))
            {
                sql1 += "a.[Outstanding_mortgage_] = b.[Outstanding_mortgage_], ";
            }
            if (lookup.Contains("Mortgage_interest_"))
            {
                sql1 += "a.[Mortgage_interest_] = b.[Mortgage_interest_], ";
            }
            // Both TIN columns are assigned, so switching encryption on or off between writes
            // clears whichever column is no longer in use.
            if (lookup.Contains("BORROWERS_TIN_"))
            {
                sql1 += "a.[BORROWERS_TIN_] = b.[BORROWERS_TIN_], ";
                sql1 += "a.[BORROWERS_TIN__enc] = b.[BORROWERS_TIN__enc], ";
            }
            if (lookup.Contains("BORROWERS_ZIP_"))
            {
                sql1 += "a.[BORROWERS_ZIP_] = b.[BORROWERS_ZIP_], ";
            }
            if (lookup.Contains("BORROWERS_country_"))
            {
                sql1 += "a.[BORROWERS_country_] = b.[BORROWERS_country_], ";
            }
            if (lookup.Contains("BORROWERS_state_"))
            {
                sql1 += "a.[BORROWERS_state_] = b.[BORROWERS_state_], ";
            }
            if (lookup.Contains("BORROWERS_city_"))
            {
                sql1 += "a.[BORROWERS_city_] = b.[BORROWERS_city_], ";
            }
            if (lookup.Contains("BORROWERS_address2_"))
            {
                sql1 += "a.[BORROWERS_address2_] = b.[BORROWERS_address2_], ";
            }
            if (lookup.Contains("LENDERS_name1_"))
            {
                sql1 += "a.[LENDERS_name1_] = b.[LENDERS_name1_], ";
            }
            if (lookup.Contains("BORROWERS_name1_"))
            {
                sql1 += "a.[BORROWERS_name1_] = b.[BORROWERS_name1_], ";
            }
            if (lookup.Contains("LENDERS_TIN_"))
            {
                sql1 += "a.[LENDERS_TIN_] = b.[LENDERS_TIN_], ";
                sql1 += "a.[LENDERS_TIN__enc] = b.[LENDERS_TIN__enc], ";
            }
            if (lookup.Contains("LENDERS_city_"))
            {
                sql1 += "a.[LENDERS_city_] = b.[LENDERS_city_], ";
            }
            if (lookup.Contains("CORRECTED_"))
            {
                sql1 += "a.[CORRECTED_] = b.[CORRECTED_], ";
            }
            if (lookup.Contains("VOID_"))
            {
                sql1 += "a.[VOID_] = b.[VOID_], ";
            }
            if (lookup.Contains("BORROWERS_name2_"))
            {
                sql1 += "a.[BORROWERS_name2_] = b.[BORROWERS_name2_], ";
            }
            // Removes the final ", ". With only Other1_a the result is "UPDATE a SET a.[Other1_a]
            // = b.[Other1_a] FROM [Forms2020].[1098] a INNER JOIN @rows b ON a.[Id] = b.Id".
            sql1 = sql1.Substring(0, sql1.Length - 2);
            var sql = sql1 + sql2 + sql3;
            return sql;
        }



        /// <summary>
        /// Builds the SELECT for the given Ids. Its column set must stay the same as the names
        /// FillObjectFromDataRow checks, because that method reads each listed column by name from
        /// the result.
        /// </summary>
        private string GetSelectSql()
        {
            var columnNames = GetTableParameterColumnNames("Forms2020", "1098_tbl");
            var lookup = new HashSet<string>();
            foreach (var columnName in columnNames)
            {
                lookup.Add(columnName);
            }

            // a.[Id] is always selected first, since FindDataObjectUsingDataRow and
            // FillObjectFromDataRow both read it.
            string sql1 = "SELECT a.[Id], ";
            string sql2 = " FROM [Forms2020].[1098] a INNER JOIN @rows b ";
            string sql3 = "ON a.[Id] = b.Id";

            if (lookup.Contains("Other1_a"))
            {
                sql1 += "a.[Other1_a], ";
            }
            if (lookup.Contains("LENDERS_email_"))
            {
                sql1 += "a.[LENDERS_email_], ";
            }
            if (lookup.Contains("Borrowers_phone_"))
            {
                sql1 += "a.[Borrowers_phone_], ";
            }
            if (lookup.Contains("Borrowers_email_"))
            {
                sql1 += "a.[Borrowers_email_], ";
            }
            if (lookup.Contains("LENDERS_country_"))
            {
                sql1 += "a.[LENDERS_country_], ";
            }
            if (lookup.Contains("LENDERS_state_"))
            {
                sql1 += "a.[LENDERS_state_], ";
            }
            if (lookup.Contains("LENDERS_street_address2_"))
            {
                sql1 += "a.[LENDERS_street_address2_], ";
            }
            if (lookup.Contains("LENDERS_street_address1_"))
            {
                sql1 += "a.[LENDERS_street_address1_], ";
            }
            if (lookup.Contains("Mortgage_origination_date_"))
            {
                sql1 += "a.[Mortgage_origination_date_], ";
            }
            if (lookup.Contains("Mortgage_acquisition_date_"))
            {
                sql1 += "a.[Mortgage_acquisition_date_], ";
            }
            if (lookup.Contains("Description_property1_"))
            {
                sql1 += "a.[Description_property1_], ";
            }
            if (lookup.Contains("Points_paid_"))
            {
                sql1 += "a.[Points_paid_], ";
            }
            if (lookup.Contains("LENDERS_telephone_number_"))
            {
                sql1 += "a.[LENDERS_telephone_number_], ";
            }
            if (lookup.Contains("LENDERS_postal_code_"))
            {
                sql1 += "a.[LENDERS_postal_code_], ";
            }
            if (lookup.Contains("Account_number_"))
            {
                sql1 += "a.[Account_number_], ";
            }
            if (lookup.Contains("Number_properties_"))
            {
                sql1 += "a.[Number_properties_], ";
            }
            if (lookup.Contains("BORROWERS_address1_"))
            {
                sql1 += "a.[BORROWERS_address1_], ";
            }
            if (lookup.Contains("address_securing_property_"))
            {
                sql1 += "a.[address_securing_property_], ";
            }
            if (lookup.Contains("Refund_overpaid_interest_"))
            {
                sql1 += "a.[Refund_overpaid_interest_], ";
            }
            if (lookup.Contains("Mortgage_insurance_premiums_"))
            {
                sql1 += "a.[Mortgage_insurance_premiums_], ";
            }
            if (lookup.Contains("Outstanding_mortgage_"))
            {
                sql1 += "a.[Outstanding_mortgage_], ";
            }
            if (lookup.Contains("Mortgage_interest_"))
            {
                sql1 += "a.[Mortgage_interest_], ";
            }
            // The __enc column is selected next to the plain TIN so that FillObjectFromDataRow can
            // decrypt it when the plain value is blank.
            if (lookup.Contains("BORROWERS_TIN_"))
            {
                sql1 += "a.[BORROWERS_TIN_], ";
                sql1 += "a.[BORROWERS_TIN__enc], ";
            }
            if (lookup.Contains("BORROWERS_ZIP_"))
            {
                sql1 += "a.[BORROWERS_ZIP_], ";
            }
            if (lookup.Contains("BORROWERS_country_"))
            {
                sql1 += "a.[BORROWERS_country_], ";
            }
            if (lookup.Contains("BORROWERS_state_"))
            {
                sql1 += "a.[BORROWERS_state_], ";
            }
            if (lookup.Contains("BORROWERS_city_"))
            {
                sql1 += "a.[BORROWERS_city_], ";
            }
            if (lookup.Contains("BORROWERS_address2_"))
            {
                sql1 += "a.[BORROWERS_address2_], ";
            }
            if (lookup.Contains("LENDERS_name1_"))
            {
                sql1 += "a.[LENDERS_name1_], ";
            }
            if (lookup.Contains("BORROWERS_name1_"))
            {
                sql1 += "a.[BORROWERS_name1_], ";
            }
            if (lookup.Contains("LENDERS_TIN_"))
            {
                sql1 += "a.[LENDERS_TIN_], ";
                sql1 += "a.[LENDERS_TIN__enc], ";
            }
            if (lookup.Contains("LENDERS_city_"))
            {
                sql1 += "a.[LENDERS_city_], ";
            }
            if (lookup.Contains("CORRECTED_"))
            {
                sql1 += "a.[CORRECTED_], ";
            }
            if (lookup.Contains("VOID_"))
            {
                sql1 += "a.[VOID_], ";
            }
            if (lookup.Contains("BORROWERS_name2_"))
            {
                sql1 += "a.[BORROWERS_name2_], ";
            }
            sql1 = sql1.Substring(0, sql1.Length - 2);
            var sql = sql1 + sql2 + sql3;
            return sql;
        }

        private string GetDeleteSql()
        {
            string sql1 = "DELETE a ";
            string sql2 = "FROM [Forms2020].[1098] a INNER JOIN @rows b ";
            string sql3 = "ON a.[Id] = b.Id";
            var sql = sql1 + sql2 + sql3;
            return sql;
        }

        /// <summary>
        /// Static, so one list is shared by every instance in the process. It is filled by the
        /// first call that finds at least one column.
        /// </summary>
        private static List<string> _tableColumnNames = new List<string>();

        /// <summary>
        /// Returns the table type's column names in declaration order. They come from
        /// sys.table_types joined to sys.columns through type_table_object_id and filtered by
        /// schema name. After the first non-empty result, every later call returns the cached list
        /// whatever arguments it passes. An empty result is not cached, so the next call queries
        /// again.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            // Cache the column names
            if (_tableColumnNames.Count > 0)
            {
                // The cached list is returned as the same instance, so a caller that changes it
                // changes what every instance sees.
                return _tableColumnNames;
            }

            // Open database connection if it is closed
            if (_connection.State == ConnectionState.Closed)
            {
                // This method can run before any Execute helper, for example from GetSelectSql, so
                // it opens the connection itself.
                _connection.Open();
            }

            var list = new List<string>();
            string getColumns =
                @"SELECT c.name AS ColumnName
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
                command.CommandText = getColumns;
                // The names are sent as parameters and not concatenated into the query text. The
                // parameter names have no "@" prefix, which SqlClient accepts.
                command.Parameters.AddWithValue("tableTypeName", tableTypeName);
                command.Parameters.AddWithValue("schemaName", schemaName);

                using (var adapter = new SqlDataAdapter(command))
                {
                    var dataSet = new DataSet();

                    adapter.Fill(dataSet);

                    var dataTable = dataSet.Tables[0];

                    foreach (DataRow row in dataTable.Rows)
                    {
                        // Rows are read in c.column_id order, which GetDataIntoTableValue relies
                        // on to match the table type's column positions.
                        list.Add(row["ColumnName"].ToString());
                    }
                }
            }

            // Cache the column names
            _tableColumnNames = list;

            return list;
        }
    }
}
