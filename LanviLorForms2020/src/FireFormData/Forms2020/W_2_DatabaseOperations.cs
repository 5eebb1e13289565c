/*
 * Moves W-2 form objects between the program and a SQL Server table through one table-valued
 * parameter named @rows. Every public call takes the same path. It filters the caller's list to
 * IW_2 objects, then reads the column list of the Forms2020 W-2_tbl table type, cached after the
 * first non-empty read. It builds SQL text from those names, copies the objects into a DataTable
 * laid out like the table type, and runs the command on the connection and optional transaction
 * given to SetConnection. Select writes the returned rows back into the same objects by matching
 * Id. Two optional delegates transform two identifier fields on the way in and out.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Collections.Generic;
using System.Reflection;
using System.Data.Common;
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2020;

namespace FireFormData.Forms2020
{
    /// <summary>
    /// Database operations class W-2_DatabaseOperations
    /// </summary>
    [FormTypeAttribute("W-2")]
    [FormYearAttribute(2020)]
    [DataOperationsAttribute()]
    public class W_2_DatabaseOperations: IDatabaseOperations
    {
        /// <summary>
        /// Connection every command runs on, copied from SetConnection. It stays null until then,
        /// which is what CheckConnection tests. The executors and GetTableParameterColumnNames open
        /// it when its state is Closed, and nothing in the class closes it. Closing and disposing
        /// stay with whoever supplied it.
        /// </summary>
        private SqlConnection _connection;
        /// <summary>
        /// Optional transaction copied from SetConnection. When it is not null it is attached to
        /// every command built here, including the catalog query for column names, so reads and
        /// writes share one transaction. When it is null, each command runs on its own.
        /// </summary>
        private SqlTransaction _transaction;
        private Dictionary<long, IW_2> _IdDataObjectDict = new Dictionary<long, IW_2>();
        private Dictionary<Guid, IW_2> _ObjectIdDataObjectDict = new Dictionary<Guid, IW_2>();
        /// <summary>
        /// Optional delegate applied to the two identifier fields when writing. When it is null,
        /// those fields are written as plain text and their _enc columns get an empty string. When
        /// it is set, the plain columns get an empty string and the _enc columns get the delegate's
        /// output.
        /// </summary>
        private Func<string, string> _encrypt;
        /// <summary>
        /// Optional delegate used when reading the two identifier fields. It is called only when a
        /// returned row's plain column is null, empty or white space; in that case the _enc column
        /// is passed to it. A non-blank plain column is used as it is.
        /// </summary>
        private Func<string, string> _decrypt;
        private delegate void SetSqlParameters(SqlParameterCollection parameters, IW_2 data);
        /// <summary>
        /// Assigned encryption / decryption methods
        /// </summary>
        /// <param name="encrypt">Method to use to encrypt information</param>
        /// <param name="decrypt">Method to use to decrypt information</param>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            // Stores both delegates for all later calls on this instance. Either may be null, and
            // they are kept independently, so writing can transform the fields while reading
            // passes them through, or the reverse. Stored rows are not rewritten. Rows written
            // before a write delegate was set keep their plain text, and the read path still
            // returns that text because a non-blank plain column wins.
            _encrypt = encrypt;
            _decrypt = decrypt;
        }
        /// <summary>
        /// Assigns the connection and transaction to use for executing database commands
        /// </summary>
        /// <param name="connection">Object holding the SqlConnection and SqlTransaction to use when running commands</param>
        public void SetConnection(IDatabaseConnection connection)
        {
            // Only the references current at this moment are kept, so a different transaction
            // exposed by the wrapper later is picked up only by calling SetConnection again. This
            // must run before Select, Insert, Update, Delete or GetTableParameterColumnNames,
            // since all of them use _connection.
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }
        /// <summary>
        /// Reads the stored information into the data elements
        /// </summary>
        /// <param name="dataItems">List of objects to read data into</param>
        /// <returns>DatabaseOperationResult object containing information about the success or failure of the operation, and a message if it failed</returns>
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            // Fails fast with a plain Exception before any SQL is built. Building the SELECT
            // already reaches the database through GetTableParameterColumnNames when the column
            // cache is empty.
            CheckConnection();
            // The columns selected come from the table type, not from the stored table, so only
            // columns that the table type also declares are read back.
            string sql = GetSelectSql();
            // The Id map must be filled before ExecuteData runs, because each result row finds its
            // object through it. ToDictionary throws ArgumentException when two objects share an
            // Id. That happens outside ExecuteData's try block, so duplicates leave Select as an
            // exception rather than as a failed result.
            FillDictionary(ChangeListType(dataItems)); 
            // ChangeListType builds a second list, but it holds the same object references, so the
            // rows fill the caller's objects in place. An object whose Id has no stored row is
            // left untouched and the call still reports success. The result says only whether the
            // query and the mapping completed.
            return ExecuteData(ChangeListType(dataItems), sql);
        }
        /// <summary>
        /// Inserts the stored information into the data elements
        /// </summary>
        /// <param name="dataItems">List of objects to create</param>
        /// <returns>DatabaseOperationResult object containing information about the success or failure of the operation, and a message if it failed</returns>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            CheckConnection();
            // Insert copies every field of each object into @rows and inserts them all in one
            // statement. The stored Id is the one on the object, so the caller chooses it. No Id
            // map is built here, so duplicate Ids in the list are passed to the database as they
            // are.
            string sql = GetInsertSql();
            // Items that do not implement IW_2 are dropped silently before the table value is
            // built, so a mixed list inserts only its IW_2 objects.
            return ExecuteSql(ChangeListType(dataItems), sql);
        }
        /// <summary>
        /// Updates the stored information using the data elements
        /// </summary>
        /// <param name="dataItems">List of objects to save</param>
        /// <returns>DatabaseOperationResult object containing information about the success or failure of the operation, and a message if it failed</returns>
        public DatabaseOperationResult Update(List<object> dataItems)
        {
            CheckConnection();
            string sql = GetUpdateSql();
            // Rebuilding the Id map here means two objects with the same Id make ToDictionary
            // throw ArgumentException before any SQL runs. Nothing is updated, and the exception
            // leaves Update instead of becoming a failed result.
            FillDictionary(ChangeListType(dataItems)); 
            // Each stored row whose Id matches an object is overwritten with every table-type
            // column of that object. Objects with no matching stored row change nothing and still
            // count as success, since the affected row count is not checked.
            return ExecuteSql(ChangeListType(dataItems), sql);
        }
        /// <summary>
        /// Deletes the stored information using the data elements
        /// </summary>
        /// <param name="dataItems">List of objects to delete</param>
        /// <returns>DatabaseOperationResult object containing information about the success or failure of the operation, and a message if it failed</returns>
        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            CheckConnection();
            // DELETE joins on Id only, yet the full table value is still built and sent, so every
            // field of every object goes to the server.
            string sql = GetDeleteSql();
            // As in Update, a repeated Id makes the map building throw ArgumentException before
            // the DELETE runs, so no row is deleted when the list holds a duplicate.
            FillDictionary(ChangeListType(dataItems)); 
            // Stored rows whose Id is not in @rows are untouched. An object with no stored row is
            // ignored without error.
            return ExecuteSql(ChangeListType(dataItems), sql);
        }
        /// <summary>
        /// Filters the untyped list down to IW_2 objects and casts them, keeping their order.
        /// Example: a list holding an IW_2 object a, the string "x" and an IW_2 object b yields [a,
        /// b].
        /// </summary>
        private List<IW_2> ChangeListType(List<object> objects)
        {
            var type = typeof(IW_2);
            // IsAssignableFrom on the runtime type accepts any class implementing IW_2, including
            // derived classes. q.GetType() is called on every element, so a null element throws
            // NullReferenceException instead of being skipped.
            List<IW_2> forms = objects.Where(q => type.IsAssignableFrom(q.GetType()))
                            .Select(q => (IW_2)q)
                            .ToList();
            return forms;
        }
        /// <summary>
        /// Filters a list of objects into the types that this operations class works on
        /// </summary>
        /// <param name="objects">List of objects to operate on</param>
        /// <returns>List of objects that are operable by this class's methods</returns>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IW_2);
            // Same test as ChangeListType, but the items stay typed as object, so the result can
            // be passed unchanged to Select, Insert, Update or Delete. An empty input gives an
            // empty list. A null element throws as in ChangeListType.
            List<object> forms = objects.Where(q => type.IsAssignableFrom(q.GetType())).ToList();
            return forms;
        }
        /// <summary>
        /// Tests for the existence of the connection. If the connection does not exist then an exception is thrown
        /// </summary>
        private void CheckConnection()
        {
            // Only the connection is tested; a null transaction is allowed.
            // GetTableParameterColumnNames is public and does not repeat this check before reading
            // _connection.State.
            if (_connection == null) { throw new Exception("SetConnection must be called before other methods"); }
        }
        private void ClearDictionaries()
        {
            // Only the Id map is cleared. FillDictionary assigns a new dictionary right after, so
            // the clear matters only when that assignment fails.
            _IdDataObjectDict.Clear();
        }
        private void FillDictionary(List<IW_2> dataItems)
        {
            ClearDictionaries();
            // ToDictionary keys by Id and throws ArgumentException at the first repeated Id. The
            // field then still holds the cleared map, so no mapping from an earlier call survives.
            // Example: objects with Ids 5, 9 and 5 throw at the second 5 and leave the map empty.
            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }
        /// <summary>
        /// Runs a query that returns rows and copies them back onto the caller's objects; only
        /// Select uses it. Failures while filling the DataSet or mapping rows are caught and
        /// returned as a failed result. Opening the connection and building the table value happen
        /// before the try block, so errors there propagate to the caller.
        /// </summary>
        private DatabaseOperationResult ExecuteData(List<IW_2> dataItems, string sql)
        {
            // Opens only when the state is exactly Closed; any other state is used as it is. The
            // connection is left open afterwards, so later calls reuse it within the same
            // transaction.
            if (_connection.State == ConnectionState.Closed) { _connection.Open(); }

            DatabaseOperationResult results;
            // The command is disposed when the block ends; the connection it used is not.
            using (var cmd = new SqlCommand())
            {
                // ADO.NET rejects a command on a connection that has a pending local transaction
                // unless that transaction is assigned to the command, so it is attached whenever
                // one was supplied.
                if (_transaction != null)
                    cmd.Transaction = _transaction;
                cmd.Connection = _connection;
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = sql;
                // Reads send the same table value as writes: all objects with all their fields,
                // although the SELECT uses only Id to join.
                var tableData = GetDataIntoTableValue(dataItems);
                // SqlDbType.Structured makes @rows a table-valued parameter. SqlClient matches
                // DataTable columns to the table type's columns by position, which is why
                // GetDataIntoTableValue adds columns in the catalog's column_id order.
                var param = new SqlParameter("@rows", SqlDbType.Structured);
                param.Value = tableData;
                // Must name the same table type whose column names were read, because those names
                // decided both the DataTable layout and the SQL text.
                param.TypeName = "Forms2020.W-2_tbl";

                cmd.Parameters.Add(param);
                try
                {
                    // SqlDataAdapter.Fill opens and closes the connection only when it finds it
                    // closed. The connection was opened above, so it stays open after the fill.
                    using (var adapter = new SqlDataAdapter(cmd))
                    {
                        var ds = new DataSet();
                        // Fill runs the SELECT and creates the result table even when no row
                        // matches, so Tables[0] exists afterwards and an empty result simply skips
                        // the loop.
                        adapter.Fill(ds);
                        var dt = ds.Tables[0];
                        // The server may return rows in any order. Order does not matter because
                        // each row is matched by Id, not by position.
                        foreach (DataRow row in dt.Rows)
                        {
                            var data = FindDataObjectUsingDataRow(row);
                            // A row whose Id is not in the map throws here, and the catch below
                            // turns that into a failed result. Objects filled by earlier rows keep
                            // their new values, so a failure can leave some objects updated and
                            // others not.
                            if (data == null) { throw new Exception("Value not found when mapping results"); }
                            FillObjectFromDataRow(row, data);
                        }
                    }
                    // Success is reported with no exception and an empty string as the third
                    // argument.
                    results = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception e)
                {
                    // The SQL text goes in as the third argument, so a failure can be traced to
                    // the statement built from the current column list.
                    results = new DatabaseOperationResult(false, e, sql);
                }
            }
            return results;
        }
        /// <summary>
        /// Finds the caller object for a result row through the Id map that FillDictionary filled
        /// for this call. Returns null when the Id is absent.
        /// </summary>
        private IW_2 FindDataObjectUsingDataRow(DataRow row)
        {
            // The unboxing cast requires Id to arrive as a 64-bit integer. A column of another
            // numeric type, or a DBNull Id, throws InvalidCastException, which ExecuteData turns
            // into a failed result.
            var Id =  (long) row["Id"];
            if (_IdDataObjectDict.ContainsKey(Id))
            {
                return _IdDataObjectDict[Id];
            }
            return null;
        }
        /// <summary>
        /// Copies every column the table type declares from one result row onto one object. Each
        /// column is read only when the table type lists it, which keeps this in step with
        /// GetSelectSql: both test the same cached name set, so every column read here was selected
        /// there.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, IW_2 dataObject)
        {
            // The column list is cached after its first non-empty read, so calling this once per
            // row costs copying the names into a hash set, not a round trip.
            var columns = GetTableParameterColumnNames("Forms2020", "W-2_tbl");
            HashSet<String> setOfColumns = new HashSet<String>();
            foreach (var item in columns) { setOfColumns.Add(item); }
            // The object was found by this same Id, so the assignment leaves the value unchanged.
            dataObject.Id = (long) row["Id"];
            // Identifier stored in a plain and an encrypted column. With a decrypt delegate, a row
            // holding plain "" and _enc value E yields decrypt(E). A row holding plain P yields P
            // without decrypting, which covers rows written while no encrypt delegate was set.
            if (setOfColumns.Contains("Employer_ID_number_"))
            {
                if (_decrypt != null)
                {
                    if (!String.IsNullOrWhiteSpace(row.Field<string>("Employer_ID_number_")))
                    {
                        dataObject.Employer_ID_number_ = row.Field<string>("Employer_ID_number_");
                    }
                    else
                    {
                        // Field<string> maps DBNull to null, so a row with both columns null
                        // passes null to the delegate. What is stored then depends on the
                        // delegate.
                        dataObject.Employer_ID_number_ = _decrypt(row.Field<string>("Employer_ID_number__enc"));
                    }
                }
                else
                {
                    // Without a decrypt delegate only the plain column is read. Rows written with
                    // an encrypt delegate stored an empty string there, so they read back as an
                    // empty string, not the original value.
                    dataObject.Employer_ID_number_ = row.Field<string>("Employer_ID_number_");
                }
            }
            // Plain text columns: Field<string> maps DBNull to null, so a stored NULL clears the
            // property rather than keeping its earlier value.
            if (setOfColumns.Contains("Employers_Name_"))
            {
                dataObject.Employers_Name_ = row.Field<string>("Employers_Name_");
            }
            if (setOfColumns.Contains("Employers_address_1_"))
            {
                dataObject.Employers_address_1_ = row.Field<string>("Employers_address_1_");
            }
            if (setOfColumns.Contains("Employers_address_2_"))
            {
                dataObject.Employers_address_2_ = row.Field<string>("Employers_address_2_");
            }
            if (setOfColumns.Contains("Employers_city_"))
            {
                dataObject.Employers_city_ = row.Field<string>("Employers_city_");
            }
            if (setOfColumns.Contains("Employers_state_"))
            {
                dataObject.Employers_state_ = row.Field<string>("Employers_state_");
            }
            if (setOfColumns.Contains("Employers_ZIP_code_"))
            {
                dataObject.Employers_ZIP_code_ = row.Field<string>("Employers_ZIP_code_");
            }
            if (setOfColumns.Contains("Employers_country_code_"))
            {
                dataObject.Employers_country_code_ = row.Field<string>("Employers_country_code_");
            }
            if (setOfColumns.Contains("Payers_phone_"))
            {
                dataObject.Payers_phone_ = row.Field<string>("Payers_phone_");
            }
            if (setOfColumns.Contains("Payer_email_"))
            {
                dataObject.Payer_email_ = row.Field<string>("Payer_email_");
            }
            // Same plain-or-encrypted choice as Employer_ID_number_, applied to this field's own
            // plain and _enc columns.
            if (setOfColumns.Contains("Employee_social_number_"))
            {
                if (_decrypt != null)
                {
                    if (!String.IsNullOrWhiteSpace(row.Field<string>("Employee_social_number_")))
                    {
                        dataObject.Employee_social_number_ = row.Field<string>("Employee_social_number_");
                    }
                    else
                    {
                        dataObject.Employee_social_number_ = _decrypt(row.Field<string>("Employee_social_number__enc"));
                    }
                }
                else
                {
                    dataObject.Employee_social_number_ = row.Field<string>("Employee_social_number_");
                }
            }
            if (setOfColumns.Contains("Employees_first_name_"))
            {
                dataObject.Employees_first_name_ = row.Field<string>("Employees_first_name_");
            }
            if (setOfColumns.Contains("Employees_initial_"))
            {
                dataObject.Employees_initial_ = row.Field<string>("Employees_initial_");
            }
            if (setOfColumns.Contains("Employees_last_name_"))
            {
                dataObject.Employees_last_name_ = row.Field<string>("Employees_last_name_");
            }
            if (setOfColumns.Contains("Employees_suffix_"))
            {
                dataObject.Employees_suffix_ = row.Field<string>("Employees_suffix_");
            }
            if (setOfColumns.Contains("Employees_address_1_"))
            {
                dataObject.Employees_address_1_ = row.Field<string>("Employees_address_1_");
            }
            if (setOfColumns.Contains("Employees_address_2_"))
            {
                dataObject.Employees_address_2_ = row.Field<string>("Employees_address_2_");
            }
            if (setOfColumns.Contains("Employees_city_"))
            {
                dataObject.Employees_city_ = row.Field<string>("Employees_city_");
            }
            if (setOfColumns.Contains("Employees_state_"))
            {
                dataObject.Employees_state_ = row.Field<string>("Employees_state_");
            }
            if (setOfColumns.Contains("Employees_ZIP_code_"))
            {
                dataObject.Employees_ZIP_code_ = row.Field<string>("Employees_ZIP_code_");
            }
            if (setOfColumns.Contains("Employees_country_"))
            {
                dataObject.Employees_country_ = row.Field<string>("Employees_country_");
            }
            if (setOfColumns.Contains("Recipient_phone_"))
            {
                dataObject.Recipient_phone_ = row.Field<string>("Recipient_phone_");
            }
            if (setOfColumns.Contains("Recipient_email_"))
            {
                dataObject.Recipient_email_ = row.Field<string>("Recipient_email_");
            }
            if (setOfColumns.Contains("Control_number_"))
            {
                dataObject.Control_number_ = row.Field<string>("Control_number_");
            }
            // Amount columns are read as Decimal?, and DBNull becomes null. A column holding a
            // non-decimal value makes Field throw InvalidCastException, which ExecuteData turns
            // into a failed result with earlier rows already copied.
            if (setOfColumns.Contains("Wages_tips_other_"))
            {
                dataObject.Wages_tips_other_ = row.Field<Decimal?>("Wages_tips_other_");
            }
            if (setOfColumns.Contains("Federal_tax_withheld_"))
            {
                dataObject.Federal_tax_withheld_ = row.Field<Decimal?>("Federal_tax_withheld_");
            }
            if (setOfColumns.Contains("Social_security_wages_"))
            {
                dataObject.Social_security_wages_ = row.Field<Decimal?>("Social_security_wages_");
            }
            if (setOfColumns.Contains("Social_security_withheld_"))
            {
                dataObject.Social_security_withheld_ = row.Field<Decimal?>("Social_security_withheld_");
            }
            if (setOfColumns.Contains("Medicare_wages_tips_"))
            {
                dataObject.Medicare_wages_tips_ = row.Field<Decimal?>("Medicare_wages_tips_");
            }
            if (setOfColumns.Contains("Medicare_tax_withheld_"))
            {
                dataObject.Medicare_tax_withheld_ = row.Field<Decimal?>("Medicare_tax_withheld_");
            }
            if (setOfColumns.Contains("Social_security_tips_"))
            {
                dataObject.Social_security_tips_ = row.Field<Decimal?>("Social_security_tips_");
            }
            if (setOfColumns.Contains("Allocated_tips_"))
            {
                dataObject.Allocated_tips_ = row.Field<Decimal?>("Allocated_tips_");
            }
            if (setOfColumns.Contains("Dependent_care_benefits_"))
            {
                dataObject.Dependent_care_benefits_ = row.Field<Decimal?>("Dependent_care_benefits_");
            }
            if (setOfColumns.Contains("Nonqualified_457_"))
            {
                dataObject.Nonqualified_457_ = row.Field<Decimal?>("Nonqualified_457_");
            }
            // The _12_code_ and _12_amt_ columns are read as string and Decimal?. Each has its own
            // test, so a table type may carry a code without its amount or the reverse.
            if (setOfColumns.Contains("_12_code_a_"))
            {
                dataObject._12_code_a_ = row.Field<string>("_12_code_a_");
            }
            if (setOfColumns.Contains("_12_amt_a_"))
            {
                dataObject._12_amt_a_ = row.Field<Decimal?>("_12_amt_a_");
            }
            if (setOfColumns.Contains("_12_code_b_"))
            {
                dataObject._12_code_b_ = row.Field<string>("_12_code_b_");
            }
            if (setOfColumns.Contains("_12_amt_b_"))
            {
                dataObject._12_amt_b_ = row.Field<Decimal?>("_12_amt_b_");
            }
            if (setOfColumns.Contains("_12_code_c_"))
            {
                dataObject._12_code_c_ = row.Field<string>("_12_code_c_");
            }
            if (setOfColumns.Contains("_12_amt_c_"))
            {
                dataObject._12_amt_c_ = row.Field<Decimal?>("_12_amt_c_");
            }
            if (setOfColumns.Contains("_12_code_d_"))
            {
                dataObject._12_code_d_ = row.Field<string>("_12_code_d_");
            }
            if (setOfColumns.Contains("_12_amt_d_"))
            {
                dataObject._12_amt_d_ = row.Field<Decimal?>("_12_amt_d_");
            }
            // Flag columns are read as Boolean?; a NULL value yields null, which stays distinct
            // from false.
            if (setOfColumns.Contains("Statutory_employee_"))
            {
                dataObject.Statutory_employee_ = row.Field<Boolean?>("Statutory_employee_");
            }
            if (setOfColumns.Contains("Retirement_plan_"))
            {
                dataObject.Retirement_plan_ = row.Field<Boolean?>("Retirement_plan_");
            }
            if (setOfColumns.Contains("Thirdparty_sick_pay_"))
            {
                dataObject.Thirdparty_sick_pay_ = row.Field<Boolean?>("Thirdparty_sick_pay_");
            }
            if (setOfColumns.Contains("Other_a_"))
            {
                dataObject.Other_a_ = row.Field<string>("Other_a_");
            }
            if (setOfColumns.Contains("Other_amt_a_"))
            {
                dataObject.Other_amt_a_ = row.Field<Decimal?>("Other_amt_a_");
            }
            if (setOfColumns.Contains("Other_b_"))
            {
                dataObject.Other_b_ = row.Field<string>("Other_b_");
            }
            if (setOfColumns.Contains("Other_amt_b_"))
            {
                dataObject.Other_amt_b_ = row.Field<Decimal?>("Other_amt_b_");
            }
            if (setOfColumns.Contains("Other_c_"))
            {
                dataObject.Other_c_ = row.Field<string>("Other_c_");
            }
            if (setOfColumns.Contains("Other_amt_c_"))
            {
                dataObject.Other_amt_c_ = row.Field<Decimal?>("Other_amt_c_");
            }
            // The a and b groups are read field by field with the same rules. Nothing ties a
            // group's flag to its other fields, so a group can come back partly filled.
            if (setOfColumns.Contains("State_filing_a_"))
            {
                dataObject.State_filing_a_ = row.Field<Boolean?>("State_filing_a_");
            }
            if (setOfColumns.Contains("StatePayers_state_a1_"))
            {
                dataObject.StatePayers_state_a1_ = row.Field<string>("StatePayers_state_a1_");
            }
            if (setOfColumns.Contains("Employers_state_ID_no_a_"))
            {
                dataObject.Employers_state_ID_no_a_ = row.Field<string>("Employers_state_ID_no_a_");
            }
            if (setOfColumns.Contains("State_wages_tips_a_"))
            {
                dataObject.State_wages_tips_a_ = row.Field<Decimal?>("State_wages_tips_a_");
            }
            if (setOfColumns.Contains("State_income_tax_a_"))
            {
                dataObject.State_income_tax_a_ = row.Field<Decimal?>("State_income_tax_a_");
            }
            if (setOfColumns.Contains("Local_wages_tips_a_"))
            {
                dataObject.Local_wages_tips_a_ = row.Field<Decimal?>("Local_wages_tips_a_");
            }
            if (setOfColumns.Contains("Local_income_tax_a_"))
            {
                dataObject.Local_income_tax_a_ = row.Field<Decimal?>("Local_income_tax_a_");
            }
            if (setOfColumns.Contains("Locality_name_a_"))
            {
                dataObject.Locality_name_a_ = row.Field<string>("Locality_name_a_");
            }
            if (setOfColumns.Contains("State_filing_b_"))
            {
                dataObject.State_filing_b_ = row.Field<Boolean?>("State_filing_b_");
            }
            if (setOfColumns.Contains("StatePayers_state_b1_"))
            {
                dataObject.StatePayers_state_b1_ = row.Field<string>("StatePayers_state_b1_");
            }
            if (setOfColumns.Contains("Employers_state_ID_no_b_"))
            {
                dataObject.Employers_state_ID_no_b_ = row.Field<string>("Employers_state_ID_no_b_");
            }
            if (setOfColumns.Contains("State_wages_tips_b_"))
            {
                dataObject.State_wages_tips_b_ = row.Field<Decimal?>("State_wages_tips_b_");
            }
            if (setOfColumns.Contains("State_income_tax_b_"))
            {
                dataObject.State_income_tax_b_ = row.Field<Decimal?>("State_income_tax_b_");
            }
            if (setOfColumns.Contains("Local_wages_tips_b_"))
            {
                dataObject.Local_wages_tips_b_ = row.Field<Decimal?>("Local_wages_tips_b_");
            }
            if (setOfColumns.Contains("Local_income_tax_b_"))
            {
                dataObject.Local_income_tax_b_ = row.Field<Decimal?>("Local_income_tax_b_");
            }
            if (setOfColumns.Contains("Locality_name_b_"))
            {
                dataObject.Locality_name_b_ = row.Field<string>("Locality_name_b_");
            }
            if (setOfColumns.Contains("Kind_of_Payer_"))
            {
                dataObject.Kind_of_Payer_ = row.Field<string>("Kind_of_Payer_");
            }
            if (setOfColumns.Contains("Kind_of_Employer_"))
            {
                dataObject.Kind_of_Employer_ = row.Field<string>("Kind_of_Employer_");
            }
            if (setOfColumns.Contains("Terminating_Business_"))
            {
                dataObject.Terminating_Business_ = row.Field<Boolean?>("Terminating_Business_");
            }
            // Void_ is read last here but written first in GetDataIntoTableValue. The order of the
            // tests does not matter because each one reads its column by name.
            if (setOfColumns.Contains("Void_"))
            {
                dataObject.Void_ = row.Field<Boolean?>("Void_");
            }
        }

        private DatabaseOperationResult ExecuteSql(List<IW_2> dataItems, string sql)
        {
            if (_connection.State == ConnectionState.Closed) { _connection.Open(); }

            DatabaseOperationResult results;
            using (var cmd = new SqlCommand())
            {
                if (_transaction != null)
                    cmd.Transaction = _transaction;
                cmd.Connection = _connection;
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = sql;
                // Every object in the list becomes one row. UPDATE and DELETE join on its Id, and
                // INSERT copies it.
                var tableData = GetDataIntoTableValue(dataItems);
                var param = new SqlParameter("@rows", SqlDbType.Structured);
                param.Value = tableData;
                param.TypeName = "Forms2020.W-2_tbl";

                cmd.Parameters.Add(param);
                try
                {
                    // The affected row count returned by ExecuteNonQuery is discarded, so success
                    // means the statement ran, not that any row changed.
                    cmd.ExecuteNonQuery();
                    results = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception e)
                {
                    // Nothing is rolled back here. A supplied transaction is left for the caller
                    // to commit or roll back after a failed result.
                    results = new DatabaseOperationResult(false, e, sql);
                }
            }
            return results;
        }
        private DataTable GetDataIntoTableValue(List<IW_2> dataItems)
        {

            DataTable tableData = new DataTable();
            InvariantText.Attach(tableData);
            var columns = GetTableParameterColumnNames("Forms2020", "W-2_tbl");
            HashSet<String> setOfColumns = new HashSet<String>();
            // Columns are added without a data type, so each gets DataTable's default type,
            // String, and values assigned later are converted to it. The hash set makes the many
            // membership tests below constant-time.
            foreach (var item in columns) { tableData.Columns.Add(item); setOfColumns.Add(item); }

            foreach (var item in dataItems)
            {
                DataRow row = tableData.NewRow();
                // Id is written without a test, so the table type must declare an Id column or
                // this assignment throws ArgumentException.
                row["Id"] = item.Id;
                if (setOfColumns.Contains("Void_"))
                {
                    // Void_ is the only field that is set to DBNull.Value explicitly when the
                    // property is null.
                    if (item.Void_ != null)
                    {
                        row["Void_"] = item.Void_;
                    }
                    else
                    {
                        row["Void_"] = DBNull.Value;
                    }
                }
                if (setOfColumns.Contains("Employee_social_number_"))
                {
                    // With an encrypt delegate, value V gives plain "" and _enc encrypt(V);
                    // without one, it gives plain V and _enc "". The _enc column is written under
                    // the plain column's test, so the table type must declare both, or the
                    // assignment throws ArgumentException.
                    if (_encrypt != null)
                    {
                        row["Employee_social_number_"] = String.Empty;
                        // The delegate receives the property as it is, including null, so its
                        // handling of null decides what is stored.
                        row["Employee_social_number__enc"] = _encrypt(item.Employee_social_number_);
                    }
                    else
                    {
                        row["Employee_social_number_"] = item.Employee_social_number_;
                        row["Employee_social_number__enc"] = String.Empty;
                    }
                }
                // The remaining fields are copied one to one by name. Their order here differs
                // from the table type's order. That is harmless because cells are addressed by
                // name; only the column creation order above is positional.
                if (setOfColumns.Contains("Wages_tips_other_"))
                {
                    row["Wages_tips_other_"] = item.Wages_tips_other_;
                }
                if (setOfColumns.Contains("Federal_tax_withheld_"))
                {
                    row["Federal_tax_withheld_"] = item.Federal_tax_withheld_;
                }
                if (setOfColumns.Contains("Employers_Name_"))
                {
                    row["Employers_Name_"] = item.Employers_Name_;
                }
                if (setOfColumns.Contains("Social_security_wages_"))
                {
                    row["Social_security_wages_"] = item.Social_security_wages_;
                }
                if (setOfColumns.Contains("Social_security_withheld_"))
                {
                    row["Social_security_withheld_"] = item.Social_security_withheld_;
                }
                if (setOfColumns.Contains("Employers_address_1_"))
                {
                    row["Employers_address_1_"] = item.Employers_address_1_;
                }
                if (setOfColumns.Contains("Employers_address_2_"))
                {
                    row["Employers_address_2_"] = item.Employers_address_2_;
                }
                if (setOfColumns.Contains("Medicare_wages_tips_"))
                {
                    row["Medicare_wages_tips_"] = item.Medicare_wages_tips_;
                }
                if (setOfColumns.Contains("Medicare_tax_withheld_"))
                {
                    row["Medicare_tax_withheld_"] = item.Medicare_tax_withheld_;
                }
                if (setOfColumns.Contains("Employers_city_"))
                {
                    row["Employers_city_"] = item.Employers_city_;
                }
                if (setOfColumns.Contains("Employers_state_"))
                {
                    row["Employers_state_"] = item.Employers_state_;
                }
                if (setOfColumns.Contains("Employers_country_code_"))
                {
                    row["Employers_country_code_"] = item.Employers_country_code_;
                }
                if (setOfColumns.Contains("Employers_ZIP_code_"))
                {
                    row["Employers_ZIP_code_"] = item.Employers_ZIP_code_;
                }
                if (setOfColumns.Contains("Social_security_tips_"))
                {
                    row["Social_security_tips_"] = item.Social_security_tips_;
                }
                if (setOfColumns.Contains("Allocated_tips_"))
                {
                    row["Allocated_tips_"] = item.Allocated_tips_;
                }
                if (setOfColumns.Contains("Dependent_care_benefits_"))
                {
                    row["Dependent_care_benefits_"] = item.Dependent_care_benefits_;
                }
                if (setOfColumns.Contains("Employees_initial_"))
                {
                    row["Employees_initial_"] = item.Employees_initial_;
                }
                if (setOfColumns.Contains("Employees_last_name_"))
                {
                    row["Employees_last_name_"] = item.Employees_last_name_;
                }
                if (setOfColumns.Contains("Control_number_"))
                {
                    row["Control_number_"] = item.Control_number_;
                }
                if (setOfColumns.Contains("Employees_first_name_"))
                {
                    row["Employees_first_name_"] = item.Employees_first_name_;
                }
                if (setOfColumns.Contains("Employees_suffix_"))
                {
                    row["Employees_suffix_"] = item.Employees_suffix_;
                }
                // Same encrypt-or-plain split as Employee_social_number_, applied to this field's
                // plain and _enc columns.
                if (setOfColumns.Contains("Employer_ID_number_"))
                {
                    if (_encrypt != null)
                    {
                        row["Employer_ID_number_"] = String.Empty;
                        row["Employer_ID_number__enc"] = _encrypt(item.Employer_ID_number_);
                    }
                    else
                    {
                        row["Employer_ID_number_"] = item.Employer_ID_number_;
                        row["Employer_ID_number__enc"] = String.Empty;
                    }
                }
                if (setOfColumns.Contains("Nonqualified_457_"))
                {
                    row["Nonqualified_457_"] = item.Nonqualified_457_;
                }
                if (setOfColumns.Contains("Employees_city_"))
                {
                    row["Employees_city_"] = item.Employees_city_;
                }
                if (setOfColumns.Contains("Employees_address_1_"))
                {
                    row["Employees_address_1_"] = item.Employees_address_1_;
                }
                if (setOfColumns.Contains("Statutory_employee_"))
                {
                    row["Statutory_employee_"] = item.Statutory_employee_;
                }
                if (setOfColumns.Contains("Retirement_plan_"))
                {
                    row["Retirement_plan_"] = item.Retirement_plan_;
                }
                if (setOfColumns.Contains("Thirdparty_sick_pay_"))
                {
                    row["Thirdparty_sick_pay_"] = item.Thirdparty_sick_pay_;
                }
                if (setOfColumns.Contains("Employees_address_2_"))
                {
                    row["Employees_address_2_"] = item.Employees_address_2_;
                }
                if (setOfColumns.Contains("Employees_state_"))
                {
                    row["Employees_state_"] = item.Employees_state_;
                }
                if (setOfColumns.Contains("Employees_country_"))
                {
                    row["Employees_country_"] = item.Employees_country_;
                }
                if (setOfColumns.Contains("Employees_ZIP_code_"))
                {
                    row["Employees_ZIP_code_"] = item.Employees_ZIP_code_;
                }
                if (setOfColumns.Contains("Other_c_"))
                {
                    row["Other_c_"] = item.Other_c_;
                }
                if (setOfColumns.Contains("State_wages_tips_a_"))
                {
                    row["State_wages_tips_a_"] = item.State_wages_tips_a_;
                }
                if (setOfColumns.Contains("State_income_tax_a_"))
                {
                    row["State_income_tax_a_"] = item.State_income_tax_a_;
                }
                if (setOfColumns.Contains("Local_wages_tips_a_"))
                {
                    row["Local_wages_tips_a_"] = item.Local_wages_tips_a_;
                }
                if (setOfColumns.Contains("Local_income_tax_a_"))
                {
                    row["Local_income_tax_a_"] = item.Local_income_tax_a_;
                }
                if (setOfColumns.Contains("Locality_name_a_"))
                {
                    row["Locality_name_a_"] = item.Locality_name_a_;
                }
                if (setOfColumns.Contains("State_wages_tips_b_"))
                {
                    row["State_wages_tips_b_"] = item.State_wages_tips_b_;
                }
                if (setOfColumns.Contains("State_income_tax_b_"))
                {
                    row["State_income_tax_b_"] = item.State_income_tax_b_;
                }
                if (setOfColumns.Contains("Local_wages_tips_b_"))
                {
                    row["Local_wages_tips_b_"] = item.Local_wages_tips_b_;
                }
                if (setOfColumns.Contains("Local_income_tax_b_"))
                {
                    row["Local_income_tax_b_"] = item.Local_income_tax_b_;
                }
                if (setOfColumns.Contains("Locality_name_b_"))
                {
                    row["Locality_name_b_"] = item.Locality_name_b_;
                }
                if (setOfColumns.Contains("Kind_of_Payer_"))
                {
                    row["Kind_of_Payer_"] = item.Kind_of_Payer_;
                }
                if (setOfColumns.Contains("Kind_of_Employer_"))
                {
                    row["Kind_of_Employer_"] = item.Kind_of_Employer_;
                }
                if (setOfColumns.Contains("Terminating_Business_"))
                {
                    row["Terminating_Business_"] = item.Terminating_Business_;
                }
                if (setOfColumns.Contains("Other_amt_a_"))
                {
                    row["Other_amt_a_"] = item.Other_amt_a_;
                }
                if (setOfColumns.Contains("Other_amt_b_"))
                {
                    row["Other_amt_b_"] = item.Other_amt_b_;
                }
                if (setOfColumns.Contains("Other_amt_c_"))
                {
                    row["Other_amt_c_"] = item.Other_amt_c_;
                }
                if (setOfColumns.Contains("_12_code_a_"))
                {
                    row["_12_code_a_"] = item._12_code_a_;
                }
                if (setOfColumns.Contains("_12_code_b_"))
                {
                    row["_12_code_b_"] = item._12_code_b_;
                }
                if (setOfColumns.Contains("_12_code_c_"))
                {
                    row["_12_code_c_"] = item._12_code_c_;
                }
                if (setOfColumns.Contains("_12_code_d_"))
                {
                    row["_12_code_d_"] = item._12_code_d_;
                }
                if (setOfColumns.Contains("_12_amt_a_"))
                {
                    row["_12_amt_a_"] = item._12_amt_a_;
                }
                if (setOfColumns.Contains("_12_amt_b_"))
                {
                    row["_12_amt_b_"] = item._12_amt_b_;
                }
                if (setOfColumns.Contains("_12_amt_c_"))
                {
                    row["_12_amt_c_"] = item._12_amt_c_;
                }
                if (setOfColumns.Contains("_12_amt_d_"))
                {
                    row["_12_amt_d_"] = item._12_amt_d_;
                }
                if (setOfColumns.Contains("StatePayers_state_a1_"))
                {
                    row["StatePayers_state_a1_"] = item.StatePayers_state_a1_;
                }
                if (setOfColumns.Contains("StatePayers_state_b1_"))
                {
                    row["StatePayers_state_b1_"] = item.StatePayers_state_b1_;
                }
                if (setOfColumns.Contains("Employers_state_ID_no_a_"))
                {
                    row["Employers_state_ID_no_a_"] = item.Employers_state_ID_no_a_;
                }
                if (setOfColumns.Contains("Employers_state_ID_no_b_"))
                {
                    row["Employers_state_ID_no_b_"] = item.Employers_state_ID_no_b_;
                }
                if (setOfColumns.Contains("State_filing_a_"))
                {
                    row["State_filing_a_"] = item.State_filing_a_;
                }
                if (setOfColumns.Contains("State_filing_b_"))
                {
                    row["State_filing_b_"] = item.State_filing_b_;
                }
                if (setOfColumns.Contains("Other_b_"))
                {
                    row["Other_b_"] = item.Other_b_;
                }
                if (setOfColumns.Contains("Other_a_"))
                {
                    row["Other_a_"] = item.Other_a_;
                }
                if (setOfColumns.Contains("Payer_email_"))
                {
                    row["Payer_email_"] = item.Payer_email_;
                }
                if (setOfColumns.Contains("Recipient_email_"))
                {
                    row["Recipient_email_"] = item.Recipient_email_;
                }
                if (setOfColumns.Contains("Payers_phone_"))
                {
                    row["Payers_phone_"] = item.Payers_phone_;
                }
                if (setOfColumns.Contains("Recipient_phone_"))
                {
                    row["Recipient_phone_"] = item.Recipient_phone_;
                }
                tableData.Rows.Add(row);
            }
            // An empty list yields a table with all columns and no rows.
            return tableData;
        }
        private string GetInsertSql()
        {
            var columns = GetTableParameterColumnNames("Forms2020", "W-2_tbl");
            HashSet<String> setOfColumns = new HashSet<String>();
            foreach (var item in columns) { setOfColumns.Add(item); }
            string sqlFields = "INSERT INTO [Forms2020].[W-2] (";
            string sqlValues = ") SELECT ";
            // Id is always copied from @rows, so the stored key is the one the caller set on the
            // object.
            sqlFields += "[Id], ";
            sqlValues += "[Id], ";
            if (setOfColumns.Contains("Void_"))
            {
                sqlFields += "[Void_], ";
                sqlValues += "[Void_], ";
            }
            // The _enc column is added together with the plain one, matching
            // GetDataIntoTableValue, which fills both under the same test.
            if (setOfColumns.Contains("Employee_social_number_"))
            {
                sqlFields += "[Employee_social_number_], ";
                sqlValues += "[Employee_social_number_], ";
                sqlFields += "[Employee_social_number__enc], ";
                sqlValues += "[Employee_social_number__enc], ";
            }
            if (setOfColumns.Contains("Wages_tips_other_"))
            {
                sqlFields += "[Wages_tips_other_], ";
                sqlValues += "[Wages_tips_other_], ";
            }
            if (setOfColumns.Contains("Federal_tax_withheld_"))
            {
                sqlFields += "[Federal_tax_withheld_], ";
                sqlValues += "[Federal_tax_withheld_], ";
            }
            if (setOfColumns.Contains("Employers_Name_"))
            {
                sqlFields += "[Employers_Name_], ";
                sqlValues += "[Employers_Name_], ";
            }
            if (setOfColumns.Contains("Social_security_wages_"))
            {
                sqlFields += "[Social_security_wages_], ";
                sqlValues += "[Social_security_wages_], ";
            }
            if (setOfColumns.Contains("Social_security_withheld_"))
            {
                sqlFields += "[Social_security_withheld_], ";
                sqlValues += "[Social_security_withheld_], ";
            }
            if (setOfColumns.Contains("Employers_address_1_"))
            {
                sqlFields += "[Employers_address_1_], ";
                sqlValues += "[Employers_address_1_], ";
            }
            if (setOfColumns.Contains("Employers_address_2_"))
            {
                sqlFields += "[Employers_address_2_], ";
                sqlValues += "[Employers_address_2_], ";
            }
            if (setOfColumns.Contains("Medicare_wages_tips_"))
            {
                sqlFields += "[Medicare_wages_tips_], ";
                sqlValues += "[Medicare_wages_tips_], ";
            }
            if (setOfColumns.Contains("Medicare_tax_withheld_"))
            {
                sqlFields += "[Medicare_tax_withheld_], ";
                sqlValues += "[Medicare_tax_withheld_], ";
            }
            if (setOfColumns.Contains("Employers_city_"))
            {
                sqlFields += "[Employers_city_], ";
                sqlValues += "[Employers_city_], ";
            }
            if (setOfColumns.Contains("Employers_state_"))
            {
                sqlFields += "[Employers_state_], ";
                sqlValues += "[Employers_state_], ";
            }
            if (setOfColumns.Contains("Employers_country_code_"))
            {
                sqlFields += "[Employers_country_code_], ";
                sqlValues += "[Employers_country_code_], ";
            }
            if (setOfColumns.Contains("Employers_ZIP_code_"))
            {
                sqlFields += "[Employers_ZIP_code_], ";
                sqlValues += "[Employers_ZIP_code_], ";
            }
            if (setOfColumns.Contains("Social_security_tips_"))
            {
                sqlFields += "[Social_security_tips_], ";
                sqlValues += "[Social_security_tips_], ";
            }
            if (setOfColumns.Contains("Allocated_tips_"))
            {
                sqlFields += "[Allocated_tips_], ";
                sqlValues += "[Allocated_tips_], ";
            }
            if (setOfColumns.Contains("Dependent_care_benefits_"))
            {
                sqlFields += "[Dependent_care_benefits_], ";
                sqlValues += "[Dependent_care_benefits_], ";
            }
            if (setOfColumns.Contains("Employees_initial_"))
            {
                sqlFields += "[Employees_initial_], ";
                sqlValues += "[Employees_initial_], ";
            }
            if (setOfColumns.Contains("Employees_last_name_"))
            {
                sqlFields += "[Employees_last_name_], ";
                sqlValues += "[Employees_last_name_], ";
            }
            if (setOfColumns.Contains("Control_number_"))
            {
                sqlFields += "[Control_number_], ";
                sqlValues += "[Control_number_], ";
            }
            if (setOfColumns.Contains("Employees_first_name_"))
            {
                sqlFields += "[Employees_first_name_], ";
                sqlValues += "[Employees_first_name_], ";
            }
            if (setOfColumns.Contains("Employees_suffix_"))
            {
                sqlFields += "[Employees_suffix_], ";
                sqlValues += "[Employees_suffix_], ";
            }
            if (setOfColumns.Contains("Employer_ID_number_"))
            {
                sqlFields += "[Employer_ID_number_], ";
                sqlValues += "[Employer_ID_number_], ";
                sqlFields += "[Employer_ID_number__enc], ";
                sqlValues += "[Employer_ID_number__enc], ";
            }
            if (setOfColumns.Contains("Nonqualified_457_"))
            {
                sqlFields += "[Nonqualified_457_], ";
                sqlValues += "[Nonqualified_457_], ";
            }
            if (setOfColumns.Contains("Employees_city_"))
            {
                sqlFields += "[Employees_city_], ";
                sqlValues += "[Employees_city_], ";
            }
            if (setOfColumns.Contains("Employees_address_1_"))
            {
                sqlFields += "[Employees_address_1_], ";
                sqlValues += "[Employees_address_1_], ";
            }
            if (setOfColumns.Contains("Statutory_employee_"))
            {
                sqlFields += "[Statutory_employee_], ";
                sqlValues += "[Statutory_employee_], ";
            }
            if (setOfColumns.Contains("Retirement_plan_"))
            {
                sqlFields += "[Retirement_plan_], ";
                sqlValues += "[Retirement_plan_], ";
            }
            if (setOfColumns.Contains("Thirdparty_sick_pay_"))
            {
                sqlFields += "[Thirdparty_sick_pay_], ";
                sqlValues += "[Thirdparty_sick_pay_], ";
            }
            if (setOfColumns.Contains("Employees_address_2_"))
            {
                sqlFields += "[Employees_address_2_], ";
                sqlValues += "[Employees_address_2_], ";
            }
            if (setOfColumns.Contains("Employees_state_"))
            {
                sqlFields += "[Employees_state_], ";
                sqlValues += "[Employees_state_], ";
            }
            if (setOfColumns.Contains("Employees_country_"))
            {
                sqlFields += "[Employees_country_], ";
                sqlValues += "[Employees_country_], ";
            }
            if (setOfColumns.Contains("Employees_ZIP_code_"))
            {
                sqlFields += "[Employees_ZIP_code_], ";
                sqlValues += "[Employees_ZIP_code_], ";
            }
            if (setOfColumns.Contains("Other_c_"))
            {
                sqlFields += "[Other_c_], ";
                sqlValues += "[Other_c_], ";
            }
            if (setOfColumns.Contains("State_wages_tips_a_"))
            {
                sqlFields += "[State_wages_tips_a_], ";
                sqlValues += "[State_wages_tips_a_], ";
            }
            if (setOfColumns.Contains("State_income_tax_a_"))
            {
                sqlFields += "[State_income_tax_a_], ";
                sqlValues += "[State_income_tax_a_], ";
            }
            if (setOfColumns.Contains("Local_wages_tips_a_"))
            {
                sqlFields += "[Local_wages_tips_a_], ";
                sqlValues += "[Local_wages_tips_a_], ";
            }
            if (setOfColumns.Contains("Local_income_tax_a_"))
            {
                sqlFields += "[Local_income_tax_a_], ";
                sqlValues += "[Local_income_tax_a_], ";
            }
            if (setOfColumns.Contains("Locality_name_a_"))
            {
                sqlFields += "[Locality_name_a_], ";
                sqlValues += "[Locality_name_a_], ";
            }
            if (setOfColumns.Contains("State_wages_tips_b_"))
            {
                sqlFields += "[State_wages_tips_b_], ";
                sqlValues += "[State_wages_tips_b_], ";
            }
            if (setOfColumns.Contains("State_income_tax_b_"))
            {
                sqlFields += "[State_income_tax_b_], ";
                sqlValues += "[State_income_tax_b_], ";
            }
            if (setOfColumns.Contains("Local_wages_tips_b_"))
            {
                sqlFields += "[Local_wages_tips_b_], ";
                sqlValues += "[Local_wages_tips_b_], ";
            }
            if (setOfColumns.Contains("Local_income_tax_b_"))
            {
                sqlFields += "[Local_income_tax_b_], ";
                sqlValues += "[Local_income_tax_b_], ";
            }
            if (setOfColumns.Contains("Locality_name_b_"))
            {
                sqlFields += "[Locality_name_b_], ";
                sqlValues += "[Locality_name_b_], ";
            }
            if (setOfColumns.Contains("Kind_of_Payer_"))
            {
                sqlFields += "[Kind_of_Payer_], ";
                sqlValues += "[Kind_of_Payer_], ";
            }
            if (setOfColumns.Contains("Kind_of_Employer_"))
            {
                sqlFields += "[Kind_of_Employer_], ";
                sqlValues += "[Kind_of_Employer_], ";
            }
            if (setOfColumns.Contains("Terminating_Business_"))
            {
                sqlFields += "[Terminating_Business_], ";
                sqlValues += "[Terminating_Business_], ";
            }
            if (setOfColumns.Contains("Other_amt_a_"))
            {
                sqlFields += "[Other_amt_a_], ";
                sqlValues += "[Other_amt_a_], ";
            }
            if (setOfColumns.Contains("Other_amt_b_"))
            {
                sqlFields += "[Other_amt_b_], ";
                sqlValues += "[Other_amt_b_], ";
            }
            if (setOfColumns.Contains("Other_amt_c_"))
            {
                sqlFields += "[Other_amt_c_], ";
                sqlValues += "[Other_amt_c_], ";
            }
            if (setOfColumns.Contains("_12_code_a_"))
            {
                sqlFields += "[_12_code_a_], ";
                sqlValues += "[_12_code_a_], ";
            }
            if (setOfColumns.Contains("_12_code_b_"))
            {
                sqlFields += "[_12_code_b_], ";
                sqlValues += "[_12_code_b_], ";
            }
            if (setOfColumns.Contains("_12_code_c_"))
            {
                sqlFields += "[_12_code_c_], ";
                sqlValues += "[_12_code_c_], ";
            }
            if (setOfColumns.Contains("_12_code_d_"))
            {
                sqlFields += "[_12_code_d_], ";
                sqlValues += "[_12_code_d_], ";
            }
            if (setOfColumns.Contains("_12_amt_a_"))
            {
                sqlFields += "[_12_amt_a_], ";
                sqlValues += "[_12_amt_a_], ";
            }
            if (setOfColumns.Contains("_12_amt_b_"))
            {
                sqlFields += "[_12_amt_b_], ";
                sqlValues += "[_12_amt_b_], ";
            }
            if (setOfColumns.Contains("_12_amt_c_"))
            {
                sqlFields += "[_12_amt_c_], ";
                sqlValues += "[_12_amt_c_], ";
            }
            if (setOfColumns.Contains("_12_amt_d_"))
            {
                sqlFields += "[_12_amt_d_], ";
                sqlValues += "[_12_amt_d_], ";
            }
            if (setOfColumns.Contains("StatePayers_state_a1_"))
            {
                sqlFields += "[StatePayers_state_a1_], ";
                sqlValues += "[StatePayers_state_a1_], ";
            }
            if (setOfColumns.Contains("StatePayers_state_b1_"))
            {
                sqlFields += "[StatePayers_state_b1_], ";
                sqlValues += "[StatePayers_state_b1_], ";
            }
            if (setOfColumns.Contains("Employers_state_ID_no_a_"))
            {
                sqlFields += "[Employers_state_ID_no_a_], ";
                sqlValues += "[Employers_state_ID_no_a_], ";
            }
            if (setOfColumns.Contains("Employers_state_ID_no_b_"))
            {
                sqlFields += "[Employers_state_ID_no_b_], ";
                sqlValues += "[Employers_state_ID_no_b_], ";
            }
            if (setOfColumns.Contains("State_filing_a_"))
            {
                sqlFields += "[State_filing_a_], ";
                sqlValues += "[State_filing_a_], ";
            }
            if (setOfColumns.Contains("State_filing_b_"))
            {
                sqlFields += "[State_filing_b_], ";
                sqlValues += "[State_filing_b_], ";
            }
            if (setOfColumns.Contains("Other_b_"))
            {
                sqlFields += "[Other_b_], ";
                sqlValues += "[Other_b_], ";
            }
            if (setOfColumns.Contains("Other_a_"))
            {
                sqlFields += "[Other_a_], ";
                sqlValues += "[Other_a_], ";
            }
            if (setOfColumns.Contains("Payer_email_"))
            {
                sqlFields += "[Payer_email_], ";
                sqlValues += "[Payer_email_], ";
            }
            if (setOfColumns.Contains("Recipient_email_"))
            {
                sqlFields += "[Recipient_email_], ";
                sqlValues += "[Recipient_email_], ";
            }
            if (setOfColumns.Contains("Payers_phone_"))
            {
                sqlFields += "[Payers_phone_], ";
                sqlValues += "[Payers_phone_], ";
            }
            if (setOfColumns.Contains("Recipient_phone_"))
            {
                sqlFields += "[Recipient_phone_], ";
                sqlValues += "[Recipient_phone_], ";
            }
            // Both strings end with ", " after the last column, and removing two characters trims
            // it: "[Id], [Void_], " becomes "[Id], [Void_]". Id is always present, so at least one
            // column comes before the trim.
            sqlFields = sqlFields.Substring(0, sqlFields.Length - 2);
            sqlValues = sqlValues.Substring(0, sqlValues.Length - 2);
            // sqlValues starts with the closing parenthesis of the target list, so concatenation
            // gives "...[Void_]) SELECT [Id], [Void_] FROM @rows".
            string sql = sqlFields + sqlValues + " FROM @rows";
            return sql;
        }
        private string GetUpdateSql()
        {
            // Uses the same cached column set as the other builders, so the statement names
            // exactly the columns the DataTable sent.
            var columns = GetTableParameterColumnNames("Forms2020", "W-2_tbl");
            HashSet<String> setOfColumns = new HashSet<String>();
            foreach (var item in columns) { setOfColumns.Add(item); }
            string beginning = "UPDATE a SET ";
            string middle = " FROM [Forms2020].[W-2] a INNER JOIN @rows b ";
            string anchor = "ON a.[Id] = b.Id";
            // Both the plain and _enc columns are updated, so changing the encrypt delegate
            // between saves rewrites both halves and keeps the read path's blank-plain test
            // consistent.
            if (setOfColumns.Contains("Employer_ID_number_"))
            {
                    beginning += "a.[Employer_ID_number_] = b.[Employer_ID_number_], ";
                    beginning += "a.[Employer_ID_number__enc] = b.[Employer_ID_number__enc], ";
            }
            if (setOfColumns.Contains("Employers_Name_"))
            {
                    beginning += "a.[Employers_Name_] = b.[Employers_Name_], ";
            }
            if (setOfColumns.Contains("Employers_address_1_"))
            {
                    beginning += "a.[Employers_address_1_] = b.[Employers_address_1_], ";
            }
            if (setOfColumns.Contains("Employers_address_2_"))
            {
                    beginning += "a.[Employers_address_2_] = b.[Employers_address_2_], ";
            }
            if (setOfColumns.Contains("Employers_city_"))
            {
                    beginning += "a.[Employers_city_] = b.[Employers_city_], ";
            }
            if (setOfColumns.Contains("Employers_state_"))
            {
                    beginning += "a.[Employers_state_] = b.[Employers_state_], ";
            }
            if (setOfColumns.Contains("Employers_ZIP_code_"))
            {
                    beginning += "a.[Employers_ZIP_code_] = b.[Employers_ZIP_code_], ";
            }
            if (setOfColumns.Contains("Employers_country_code_"))
            {
                    beginning += "a.[Employers_country_code_] = b.[Employers_country_code_], ";
            }
            if (setOfColumns.Contains("Payers_phone_"))
            {
                    beginning += "a.[Payers_phone_] = b.[Payers_phone_], ";
            }
            if (setOfColumns.Contains("Payer_email_"))
            {
                    beginning += "a.[Payer_email_] = b.[Payer_email_], ";
            }
            if (setOfColumns.Contains("Employee_social_number_"))
            {
                    beginning += "a.[Employee_social_number_] = b.[Employee_social_number_], ";
                    beginning += "a.[Employee_social_number__enc] = b.[Employee_social_number__enc], ";
            }
            if (setOfColumns.Contains("Employees_first_name_"))
            {
                    beginning += "a.[Employees_first_name_] = b.[Employees_first_name_], ";
            }
            if (setOfColumns.Contains("Employees_initial_"))
            {
                    beginning += "a.[Employees_initial_] = b.[Employees_initial_], ";
            }
            if (setOfColumns.Contains("Employees_last_name_"))
            {
                    beginning += "a.[Employees_last_name_] = b.[Employees_last_name_], ";
            }
            if (setOfColumns.Contains("Employees_suffix_"))
            {
                    beginning += "a.[Employees_suffix_] = b.[Employees_suffix_], ";
            }
            if (setOfColumns.Contains("Employees_address_1_"))
            {
                    beginning += "a.[Employees_address_1_] = b.[Employees_address_1_], ";
            }
            if (setOfColumns.Contains("Employees_address_2_"))
            {
                    beginning += "a.[Employees_address_2_] = b.[Employees_address_2_], ";
            }
            if (setOfColumns.Contains("Employees_city_"))
            {
                    beginning += "a.[Employees_city_] = b.[Employees_city_], ";
            }
            if (setOfColumns.Contains("Employees_state_"))
            {
                    beginning += "a.[Employees_state_] = b.[Employees_state_], ";
            }
            if (setOfColumns.Contains("Employees_ZIP_code_"))
            {
                    beginning += "a.[Employees_ZIP_code_] = b.[Employees_ZIP_code_], ";
            }
            if (setOfColumns.Contains("Employees_country_"))
            {
                    beginning += "a.[Employees_country_] = b.[Employees_country_], ";
            }
            if (setOfColumns.Contains("Recipient_phone_"))
            {
                    beginning += "a.[Recipient_phone_] = b.[Recipient_phone_], ";
            }
            if (setOfColumns.Contains("Recipient_email_"))
            {
                    beginning += "a.[Recipient_email_] = b.[Recipient_email_], ";
            }
            if (setOfColumns.Contains("Control_number_"))
            {
                    beginning += "a.[Control_number_] = b.[Control_number_], ";
            }
            if (setOfColumns.Contains("Wages_tips_other_"))
            {
                    beginning += "a.[Wages_tips_other_] = b.[Wages_tips_other_], ";
            }
            if (setOfColumns.Contains("Federal_tax_withheld_"))
            {
                    beginning += "a.[Federal_tax_withheld_] = b.[Federal_tax_withheld_], ";
            }
            if (setOfColumns.Contains("Social_security_wages_"))
            {
                    beginning += "a.[Social_security_wages_] = b.[Social_security_wages_], ";
            }
            if (setOfColumns.Contains("Social_security_withheld_"))
            {
                    beginning += "a.[Social_security_withheld_] = b.[Social_security_withheld_], ";
            }
            if (setOfColumns.Contains("Medicare_wages_tips_"))
            {
                    beginning += "a.[Medicare_wages_tips_] = b.[Medicare_wages_tips_], ";
            }
            if (setOfColumns.Contains("Medicare_tax_withheld_"))
            {
                    beginning += "a.[Medicare_tax_withheld_] = b.[Medicare_tax_withheld_], ";
            }
            if (setOfColumns.Contains("Social_security_tips_"))
            {
                    beginning += "a.[Social_security_tips_] = b.[Social_security_tips_], ";
            }
            if (setOfColumns.Contains("Allocated_tips_"))
            {
                    beginning += "a.[Allocated_tips_] = b.[Allocated_tips_], ";
            }
            if (setOfColumns.Contains("Dependent_care_benefits_"))
            {
                    beginning += "a.[Dependent_care_benefits_] = b.[Dependent_care_benefits_], ";
            }
            if (setOfColumns.Contains("Nonqualified_457_"))
            {
                    beginning += "a.[Nonqualified_457_] = b.[Nonqualified_457_], ";
            }
            if (setOfColumns.Contains("_12_code_a_"))
            {
                    beginning += "a.[_12_code_a_] = b.[_12_code_a_], ";
            }
            if (setOfColumns.Contains("_12_amt_a_"))
            {
                    beginning += "a.[_12_amt_a_] = b.[_12_amt_a_], ";
            }
            if (setOfColumns.Contains("_12_code_b_"))
            {
                    beginning += "a.[_12_code_b_] = b.[_12_code_b_], ";
            }
            if (setOfColumns.Contains("_12_amt_b_"))
            {
                    beginning += "a.[_12_amt_b_] = b.[_12_amt_b_], ";
            }
            if (setOfColumns.Contains("_12_code_c_"))
            {
                    beginning += "a.[_12_code_c_] = b.[_12_code_c_], ";
            }
            if (setOfColumns.Contains("_12_amt_c_"))
            {
                    beginning += "a.[_12_amt_c_] = b.[_12_amt_c_], ";
            }
            if (setOfColumns.Contains("_12_code_d_"))
            {
                    beginning += "a.[_12_code_d_] = b.[_12_code_d_], ";
            }
            if (setOfColumns.Contains("_12_amt_d_"))
            {
                    beginning += "a.[_12_amt_d_] = b.[_12_amt_d_], ";
            }
            if (setOfColumns.Contains("Statutory_employee_"))
            {
                    beginning += "a.[Statutory_employee_] = b.[Statutory_employee_], ";
            }
            if (setOfColumns.Contains("Retirement_plan_"))
            {
                    beginning += "a.[Retirement_plan_] = b.[Retirement_plan_], ";
            }
            if (setOfColumns.Contains("Thirdparty_sick_pay_"))
            {
                    beginning += "a.[Thirdparty_sick_pay_] = b.[Thirdparty_sick_pay_], ";
            }
            if (setOfColumns.Contains("Other_a_"))
            {
                    beginning += "a.[Other_a_] = b.[Other_a_], ";
            }
            if (setOfColumns.Contains("Other_amt_a_"))
            {
                    beginning += "a.[Other_amt_a_] = b.[Other_amt_a_], ";
            }
            if (setOfColumns.Contains("Other_b_"))
            {
                    beginning += "a.[Other_b_] = b.[Other_b_], ";
            }
            if (setOfColumns.Contains("Other_amt_b_"))
            {
                    beginning += "a.[Other_amt_b_] = b.[Other_amt_b_], ";
            }
            if (setOfColumns.Contains("Other_c_"))
            {
                    beginning += "a.[Other_c_] = b.[Other_c_], ";
            }
            if (setOfColumns.Contains("Other_amt_c_"))
            {
                    beginning += "a.[Other_amt_c_] = b.[Other_amt_c_], ";
            }
            if (setOfColumns.Contains("State_filing_a_"))
            {
                    beginning += "a.[State_filing_a_] = b.[State_filing_a_], ";
            }
            if (setOfColumns.Contains("StatePayers_state_a1_"))
            {
                    beginning += "a.[StatePayers_state_a1_] = b.[StatePayers_state_a1_], ";
            }
            if (setOfColumns.Contains("Employers_state_ID_no_a_"))
            {
                    beginning += "a.[Employers_state_ID_no_a_] = b.[Employers_state_ID_no_a_], ";
            }
            if (setOfColumns.Contains("State_wages_tips_a_"))
            {
                    beginning += "a.[State_wages_tips_a_] = b.[State_wages_tips_a_], ";
            }
            if (setOfColumns.Contains("State_income_tax_a_"))
            {
                    beginning += "a.[State_income_tax_a_] = b.[State_income_tax_a_], ";
            }
            if (setOfColumns.Contains("Local_wages_tips_a_"))
            {
                    beginning += "a.[Local_wages_tips_a_] = b.[Local_wages_tips_a_], ";
            }
            if (setOfColumns.Contains("Local_income_tax_a_"))
            {
                    beginning += "a.[Local_income_tax_a_] = b.[Local_income_tax_a_], ";
            }
            if (setOfColumns.Contains("Locality_name_a_"))
            {
                    beginning += "a.[Locality_name_a_] = b.[Locality_name_a_], ";
            }
            if (setOfColumns.Contains("State_filing_b_"))
            {
                    beginning += "a.[State_filing_b_] = b.[State_filing_b_], ";
            }
            if (setOfColumns.Contains("StatePayers_state_b1_"))
            {
                    beginning += "a.[StatePayers_state_b1_] = b.[StatePayers_state_b1_], ";
            }
            if (setOfColumns.Contains("Employers_state_ID_no_b_"))
            {
                    beginning += "a.[Employers_state_ID_no_b_] = b.[Employers_state_ID_no_b_], ";
            }
            if (setOfColumns.Contains("State_wages_tips_b_"))
            {
                    beginning += "a.[State_wages_tips_b_] = b.[State_wages_tips_b_], ";
            }
            if (setOfColumns.Contains("State_income_tax_b_"))
            {
                    beginning += "a.[State_income_tax_b_] = b.[State_income_tax_b_], ";
            }
            if (setOfColumns.Contains("Local_wages_tips_b_"))
            {
                    beginning += "a.[Local_wages_tips_b_] = b.[Local_wages_tips_b_], ";
            }
            if (setOfColumns.Contains("Local_income_tax_b_"))
            {
                    beginning += "a.[Local_income_tax_b_] = b.[Local_income_tax_b_], ";
            }
            if (setOfColumns.Contains("Locality_name_b_"))
            {
                    beginning += "a.[Locality_name_b_] = b.[Locality_name_b_], ";
            }
            if (setOfColumns.Contains("Kind_of_Payer_"))
            {
                    beginning += "a.[Kind_of_Payer_] = b.[Kind_of_Payer_], ";
            }
            if (setOfColumns.Contains("Kind_of_Employer_"))
            {
                    beginning += "a.[Kind_of_Employer_] = b.[Kind_of_Employer_], ";
            }
            if (setOfColumns.Contains("Terminating_Business_"))
            {
                    beginning += "a.[Terminating_Business_] = b.[Terminating_Business_], ";
            }
            if (setOfColumns.Contains("Void_"))
            {
                    beginning += "a.[Void_] = b.[Void_], ";
            }
            // Trims the final ", ". Nothing is appended after SET unconditionally, so this relies
            // on the table type declaring at least one non-Id column. Example with only Void_:
            // UPDATE a SET a.[Void_] = b.[Void_] FROM [Forms2020].[W-2] a INNER JOIN @rows b ON
            // a.[Id] = b.Id.
            beginning = beginning.Substring(0, beginning.Length - 2);
            string sql = beginning + middle + anchor;
            return sql;
        }
        private string GetSelectSql()
        {
            var columns = GetTableParameterColumnNames("Forms2020", "W-2_tbl");
            HashSet<String> setOfColumns = new HashSet<String>();
            foreach (var item in columns) { setOfColumns.Add(item); }
            string beginning = "SELECT a.[Id], ";
            string middle = " FROM [Forms2020].[W-2] a INNER JOIN @rows b ";
            string anchor = "ON a.[Id] = b.Id";
            // Both identifier columns are selected whenever the plain one is listed, because the
            // read path may need either.
            if (setOfColumns.Contains("Employer_ID_number_"))
            {
                    beginning += "a.[Employer_ID_number_], ";
                    beginning += "a.[Employer_ID_number__enc], ";
            }
            if (setOfColumns.Contains("Employers_Name_"))
            {
                    beginning += "a.[Employers_Name_], ";
            }
            if (setOfColumns.Contains("Employers_address_1_"))
            {
                    beginning += "a.[Employers_address_1_], ";
            }
            if (setOfColumns.Contains("Employers_address_2_"))
            {
                    beginning += "a.[Employers_address_2_], ";
            }
            if (setOfColumns.Contains("Employers_city_"))
            {
                    beginning += "a.[Employers_city_], ";
            }
            if (setOfColumns.Contains("Employers_state_"))
            {
                    beginning += "a.[Employers_state_], ";
            }
            if (setOfColumns.Contains("Employers_ZIP_code_"))
            {
                    beginning += "a.[Employers_ZIP_code_], ";
            }
            if (setOfColumns.Contains("Employers_country_code_"))
            {
                    beginning += "a.[Employers_country_code_], ";
            }
            if (setOfColumns.Contains("Payers_phone_"))
            {
                    beginning += "a.[Payers_phone_], ";
            }
            if (setOfColumns.Contains("Payer_email_"))
            {
                    beginning += "a.[Payer_email_], ";
            }
            if (setOfColumns.Contains("Employee_social_number_"))
            {
                    beginning += "a.[Employee_social_number_], ";
                    beginning += "a.[Employee_social_number__enc], ";
            }
            if (setOfColumns.Contains("Employees_first_name_"))
            {
                    beginning += "a.[Employees_first_name_], ";
            }
            if (setOfColumns.Contains("Employees_initial_"))
            {
                    beginning += "a.[Employees_initial_], ";
            }
            if (setOfColumns.Contains("Employees_last_name_"))
            {
                    beginning += "a.[Employees_last_name_], ";
            }
            if (setOfColumns.Contains("Employees_suffix_"))
            {
                    beginning += "a.[Employees_suffix_], ";
            }
            if (setOfColumns.Contains("Employees_address_1_"))
            {
                    beginning += "a.[Employees_address_1_], ";
            }
            if (setOfColumns.Contains("Employees_address_2_"))
            {
                    beginning += "a.[Employees_address_2_], ";
            }
            if (setOfColumns.Contains("Employees_city_"))
            {
                    beginning += "a.[Employees_city_], ";
            }
            if (setOfColumns.Contains("Employees_state_"))
            {
                    beginning += "a.[Employees_state_], ";
            }
            if (setOfColumns.Contains("Employees_ZIP_code_"))
            {
                    beginning += "a.[Employees_ZIP_code_], ";
            }
            if (setOfColumns.Contains("Employees_country_"))
            {
                    beginning += "a.[Employees_country_], ";
            }
            if (setOfColumns.Contains("Recipient_phone_"))
            {
                    beginning += "a.[Recipient_phone_], ";
            }
            if (setOfColumns.Contains("Recipient_email_"))
            {
                    beginning += "a.[Recipient_email_], ";
            }
            if (setOfColumns.Contains("Control_number_"))
            {
                    beginning += "a.[Control_number_], ";
            }
            if (setOfColumns.Contains("Wages_tips_other_"))
            {
                    beginning += "a.[Wages_tips_other_], ";
            }
            if (setOfColumns.Contains("Federal_tax_withheld_"))
            {
                    beginning += "a.[Federal_tax_withheld_], ";
            }
            if (setOfColumns.Contains("Social_security_wages_"))
            {
                    beginning += "a.[Social_security_wages_], ";
            }
            if (setOfColumns.Contains("Social_security_withheld_"))
            {
                    beginning += "a.[Social_security_withheld_], ";
            }
            if (setOfColumns.Contains("Medicare_wages_tips_"))
            {
                    beginning += "a.[Medicare_wages_tips_], ";
            }
            if (setOfColumns.Contains("Medicare_tax_withheld_"))
            {
                    beginning += "a.[Medicare_tax_withheld_], ";
            }
            if (setOfColumns.Contains("Social_security_tips_"))
            {
                    beginning += "a.[Social_security_tips_], ";
            }
            if (setOfColumns.Contains("Allocated_tips_"))
            {
                    beginning += "a.[Allocated_tips_], ";
            }
            if (setOfColumns.Contains("Dependent_care_benefits_"))
            {
                    beginning += "a.[Dependent_care_benefits_], ";
            }
            if (setOfColumns.Contains("Nonqualified_457_"))
            {
                    beginning += "a.[Nonqualified_457_], ";
            }
            if (setOfColumns.Contains("_12_code_a_"))
            {
                    beginning += "a.[_12_code_a_], ";
            }
            if (setOfColumns.Contains("_12_amt_a_"))
            {
                    beginning += "a.[_12_amt_a_], ";
            }
            if (setOfColumns.Contains("_12_code_b_"))
            {
                    beginning += "a.[_12_code_b_], ";
            }
            if (setOfColumns.Contains("_12_amt_b_"))
            {
                    beginning += "a.[_12_amt_b_], ";
            }
            if (setOfColumns.Contains("_12_code_c_"))
            {
                    beginning += "a.[_12_code_c_], ";
            }
            if (setOfColumns.Contains("_12_amt_c_"))
            {
                    beginning += "a.[_12_amt_c_], ";
            }
            if (setOfColumns.Contains("_12_code_d_"))
            {
                    beginning += "a.[_12_code_d_], ";
            }
            if (setOfColumns.Contains("_12_amt_d_"))
            {
                    beginning += "a.[_12_amt_d_], ";
            }
            if (setOfColumns.Contains("Statutory_employee_"))
            {
                    beginning += "a.[Statutory_employee_], ";
            }
            if (setOfColumns.Contains("Retirement_plan_"))
            {
                    beginning += "a.[Retirement_plan_], ";
            }
            if (setOfColumns.Contains("Thirdparty_sick_pay_"))
            {
                    beginning += "a.[Thirdparty_sick_pay_], ";
            }
            if (setOfColumns.Contains("Other_a_"))
            {
                    beginning += "a.[Other_a_], ";
            }
            if (setOfColumns.Contains("Other_amt_a_"))
            {
                    beginning += "a.[Other_amt_a_], ";
            }
            if (setOfColumns.Contains("Other_b_"))
            {
                    beginning += "a.[Other_b_], ";
            }
            if (setOfColumns.Contains("Other_amt_b_"))
            {
                    beginning += "a.[Other_amt_b_], ";
            }
            if (setOfColumns.Contains("Other_c_"))
            {
                    beginning += "a.[Other_c_], ";
            }
            if (setOfColumns.Contains("Other_amt_c_"))
            {
                    beginning += "a.[Other_amt_c_], ";
            }
            if (setOfColumns.Contains("State_filing_a_"))
            {
                    beginning += "a.[State_filing_a_], ";
            }
            if (setOfColumns.Contains("StatePayers_state_a1_"))
            {
                    beginning += "a.[StatePayers_state_a1_], ";
            }
            if (setOfColumns.Contains("Employers_state_ID_no_a_"))
            {
                    beginning += "a.[Employers_state_ID_no_a_], ";
            }
            if (setOfColumns.Contains("State_wages_tips_a_"))
            {
                    beginning += "a.[State_wages_tips_a_], ";
            }
            if (setOfColumns.Contains("State_income_tax_a_"))
            {
                    beginning += "a.[State_income_tax_a_], ";
            }
            if (setOfColumns.Contains("Local_wages_tips_a_"))
            {
                    beginning += "a.[Local_wages_tips_a_], ";
            }
            if (setOfColumns.Contains("Local_income_tax_a_"))
            {
                    beginning += "a.[Local_income_tax_a_], ";
            }
            if (setOfColumns.Contains("Locality_name_a_"))
            {
                    beginning += "a.[Locality_name_a_], ";
            }
            if (setOfColumns.Contains("State_filing_b_"))
            {
                    beginning += "a.[State_filing_b_], ";
            }
            if (setOfColumns.Contains("StatePayers_state_b1_"))
            {
                    beginning += "a.[StatePayers_state_b1_], ";
            }
            if (setOfColumns.Contains("Employers_state_ID_no_b_"))
            {
                    beginning += "a.[Employers_state_ID_no_b_], ";
            }
            if (setOfColumns.Contains("State_wages_tips_b_"))
            {
                    beginning += "a.[State_wages_tips_b_], ";
            }
            if (setOfColumns.Contains("State_income_tax_b_"))
            {
                    beginning += "a.[State_income_tax_b_], ";
            }
            if (setOfColumns.Contains("Local_wages_tips_b_"))
            {
                    beginning += "a.[Local_wages_tips_b_], ";
            }
            if (setOfColumns.Contains("Local_income_tax_b_"))
            {
                    beginning += "a.[Local_income_tax_b_], ";
            }
            if (setOfColumns.Contains("Locality_name_b_"))
            {
                    beginning += "a.[Locality_name_b_], ";
            }
            if (setOfColumns.Contains("Kind_of_Payer_"))
            {
                    beginning += "a.[Kind_of_Payer_], ";
            }
            if (setOfColumns.Contains("Kind_of_Employer_"))
            {
                    beginning += "a.[Kind_of_Employer_], ";
            }
            if (setOfColumns.Contains("Terminating_Business_"))
            {
                    beginning += "a.[Terminating_Business_], ";
            }
            if (setOfColumns.Contains("Void_"))
            {
                    beginning += "a.[Void_], ";
            }
            // Id always leads the list, so trimming the final ", " always leaves a valid column
            // list; with no other columns the text is "SELECT a.[Id]".
            beginning = beginning.Substring(0, beginning.Length - 2);
            string sql = beginning + middle + anchor;
            return sql;
        }

        private string GetDeleteSql()
        {
            string beginning = "DELETE a ";
            string middle = "FROM [Forms2020].[W-2] a INNER JOIN @rows b ";
            string anchor = "ON a.[Id] = b.Id";
            string sql = beginning + middle + anchor;
            return sql;
        }
        /// <summary>
        /// Static, so one list is shared by every instance in the process. The first non-empty
        /// catalog read fills it, and it is then returned for every later call, whatever schema and
        /// type names are passed. The list object itself is returned, so a caller that changes it
        /// changes the cache.
        /// </summary>
        private static List<string> _tableColumnNames = new List<string>();

        /// <summary>
        /// Retrieves the column names for the object types used with Table Parameters
        /// </summary>
        /// <param name="schemaName">Schema name</param>
        /// <param name="tableTypeName">Table type name on the database (without schema name)</param>
        /// <returns>List of the column names of the table type</returns>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            // A cache hit returns before touching the connection. An empty catalog result is never
            // treated as cached, so while the table type is not found, every call repeats the
            // query.
            if (_tableColumnNames.Count != 0) { return _tableColumnNames; }
            // Requires SetConnection to have run, since _connection is read directly. A Closed
            // connection is opened and left open.
            if (_connection.State == ConnectionState.Closed) { _connection.Open(); }

            var columnNames = new List<string>();
            // Reads, from the system catalog, the columns of the user-defined table type named by
            // both parameters. ORDER BY c.column_id returns them in declaration order, which the
            // DataTable must copy because table-valued parameters are matched by position.
            string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";
            using (var cmd = new SqlCommand())
            {
                // Attached for the same reason as in the executors: a command on a connection with
                // a pending local transaction must carry that transaction.
                if (_transaction != null)
                    cmd.Transaction = _transaction;
                cmd.Connection = _connection;
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = sql;
                // The names are sent as parameters rather than spliced into the text. AddWithValue
                // infers the parameter type from the string values.
                cmd.Parameters.AddWithValue("tableTypeName", tableTypeName);
                cmd.Parameters.AddWithValue("schemaName", schemaName);
                using (var adapter = new SqlDataAdapter(cmd))
                {
                    var ds = new DataSet();
                    adapter.Fill(ds);
                    var dt = ds.Tables[0];
                    foreach (DataRow row in dt.Rows)
                    {
                        // Names are added in catalog order, so the list's order is the table
                        // type's column order.
                        columnNames.Add(row["ColumnName"].ToString());
                    }
                }
            }
            // The list is stored even when empty, but the Count test above treats an empty list as
            // not cached.
            _tableColumnNames = columnNames;
            return columnNames;
        }
    }
}
