/*
 * Reads and writes addition/deduction rows in SQL Server through stored procedures, moving them in
 * and out of the typed tblAdditionDeduction table of dstAdditionDeduction. Every public method
 * follows one pattern. It asks clsConnection for a connection string and builds a stored-procedure
 * SqlCommand, with either at most one Int parameter or the full parameter set written by
 * clsDALAdditionDeductionParameter.SetParameter. It then opens the connection, runs the command
 * and closes it. Select methods load results into a table the caller passes by ref, delete and
 * update methods report whether any row was affected, and InsertRow hands back the new key through
 * a ref int. Overloads of InsertRow and UpdateRow run instead on a caller's open connection and
 * transaction, so several writes can commit or roll back together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;
/// <summary>
/// Jan 3/2011 this file has been modified to add Parameter (lngenmPaymentType) in the spx* procedure
/// </summary>

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so calls share nothing but the database and one instance can be reused
    /// freely. The only call order the code needs is in the transactional overloads, where the
    /// caller must open the connection and begin the transaction before calling.
    /// </summary>
    public class clsDALAdditionDeduction
    {
        /// <summary>
        /// SelectAdditionDeductionByPaymentTypeAndCompany Jan3/2011
        /// </summary>
        public bool SelectAdditionDeductionByPaymentTypeAndCompany(int lngFKCompany, GalneRen.Payroll.Enums.PaymentType intPaymentType, ref dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction)
        {
            // Starts true and is only ever turned false below. It first takes whatever
            // GetConnectionString reports, so a false from there survives to the return even when
            // rows are found.
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                // A new clsConnection is made per call; its only use here is to supply the
                // connection string.
                clsConnection clsConnection = new clsConnection();
                // The string is filled through the ref argument. The boolean result becomes the
                // method's provisional answer, and execution continues to Open either way.
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                // StoredProcedure makes CommandText a procedure name, and parameters are bound by
                // name, so their order in the collection does not matter.
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spxSelectAdditionDeductionByPaymentTypeAndCompany";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = lngFKCompany;
                // The enum is sent as its underlying integer, so the procedure compares against
                // the numeric PaymentType value, not its name.
                pcmmd.Parameters.Add("@lngenmPaymentType", System.Data.SqlDbType.Int).Value = (int)intPaymentType;
                pcmmd.Connection = pCnn;

                // Opened only after the command is fully built; everything up to Close runs on
                // this one connection.
                pCnn.Open();

                // DataTable.Load appends to the table the caller passed rather than replacing its
                // contents, and the row test below counts the whole table. So rows left from an
                // earlier call keep the result true even when this query returns none; clear the
                // table first if the flag must reflect this query alone.
                dtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (dtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                // A caller learns of a database error only by catching the exception thrown on
                // here, never through a false return.
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Non-SQL failures take this branch and are thrown on as well, for example a null
                // table passed by ref or an invalid connection string rejected by the
                // SqlConnection constructor.
                pblnReturn = false;
                throw ex;
            }
            // True only when a connection string was reported and the table holds at least one row
            // after loading. For example, company 4 with no matching rows, loaded into an empty
            // table, gives false.
            return pblnReturn;
        }


        /// <summary>
        /// Loads the one addition/deduction whose key is vintPK through spSelect1AdditionDeduction.
        /// It returns false when the table is still empty afterwards, for example for a key that
        /// does not exist.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelect1AdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                // The key is sent as an Int parameter without any range check here; zero and
                // negative values go to the procedure unchanged.
                pcmmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // Where the typed table defines a primary key, loading the same key again merges
                // into the existing row instead of adding a second copy.
                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }
                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Fills the table with every row spSelectAllAdditionDeduction returns, with no filter;
        /// false means the table is empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectAllAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;
                // No parameters are added, so the procedure must declare none or only ones with
                // defaults.
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // All returned rows come across through one reader and are held in memory in the
                // typed table.
                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Deletes one row by key through spDelete1AdditionDeduction and returns false when no row
        /// was affected, for example when the key is already gone.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDelete1AdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                // Same @lngPK name as SelectRow, so a key read with SelectRow can be passed
                // straight here.
                pcmmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // ExecuteNonQuery returns the rows-affected count the server reports. If the
                // procedure turns row counting off, SQL Server reports -1, which is not 0 and so
                // counts as success here.
                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Removes every addition/deduction row through spDeleteAllAdditionDeduction. Returns true
        /// when at least one row was affected and false on an already empty table; a constraint
        /// error raised by the server arrives as a SqlException.
        /// </summary>
        public bool DeleteRows()
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDeleteAllAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // For example, deleting 12 rows yields i = 12 and true, while an empty table
                // yields 0 and false.
                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Inserts one row built from vdrAdditionDeduction on its own connection and hands back the
        /// new primary key through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            // The helper copies the typed row's columns into the procedure's parameters; the
            // update methods use the same class with a different operation flag.
            clsDALAdditionDeductionParameter pclsdalsp = new clsDALAdditionDeductionParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spInsertAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                // The command is passed by ref so SetParameter can add its parameters to it.
                // Insert selects the helper's insert form, as opposed to the Update form used by
                // UpdateRow.
                pclsdalsp.SetParameter(ref pcmmd, vdrAdditionDeduction, clsEnum.enmSQLOperation.Insert);

                pcmmd.Connection = pCnn;
                pCnn.Open();

                // ExecuteScalar reads the first column of the first row the procedure returns, and
                // the cast unboxes it. The procedure must return the new key as a SQL int: a null
                // result, DBNull, or a decimal such as SCOPE_IDENTITY() yields makes this line
                // throw, and the ref argument is then left unchanged.
                rintPKRowJustInserted = (int)pcmmd.ExecuteScalar();

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            // True here means GetConnectionString reported success and the insert produced a key;
            // the key, not the flag, tells the caller which row was made.
            return pblnReturn;
        }



        /// <summary>
        /// Same insert as the overload above, but run on the caller's connection inside the
        /// caller's transaction, so the new row commits or rolls back with the caller's other work.
        /// </summary>
        public bool InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            clsDALAdditionDeductionParameter pclsdalsp = new clsDALAdditionDeductionParameter();
            try
            {
                // No connection string is fetched and no connection is opened or closed here. rcnn
                // must already be open, and rtrn must have been begun on that same connection, or
                // executing the command throws.
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spInsertAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                pclsdalsp.SetParameter(ref pcmmd, vdrAdditionDeduction, clsEnum.enmSQLOperation.Insert);

                pcmmd.Connection = rcnn;
                // SqlClient requires this transaction on any command run over a connection with a
                // pending local transaction; without it ExecuteScalar throws
                // InvalidOperationException.
                pcmmd.Transaction = rtrn;

                // The key names a stored row only once the caller commits; after a rollback the
                // value in rintPKRowJustInserted refers to no row.
                rintPKRowJustInserted = (int)pcmmd.ExecuteScalar();
            }
            catch (SqlException ex)
            {
                // Nothing here rolls back rtrn or closes rcnn; after the exception is thrown on,
                // the caller must end the transaction.
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }


        /// <summary>
        /// Writes the values of vdrAdditionDeduction back through spUpdateAdditionDeduction on its
        /// own connection. False means the server reported zero rows affected, for example when no
        /// row matches the procedure's criteria.
        /// </summary>
        public bool UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            clsDALAdditionDeductionParameter pclsdalsp = new clsDALAdditionDeductionParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spUpdateAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                // Update selects the helper's update form of the parameters, as opposed to the
                // Insert form used by InsertRow.
                pclsdalsp.SetParameter(ref pcmmd, vdrAdditionDeduction, clsEnum.enmSQLOperation.Update);

                pcmmd.Connection = pCnn;
                pCnn.Open();

                // On SQL Server a matched row counts as affected even when its values do not
                // change, so saving an unchanged row still returns true.
                i = (int)pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }


        /// <summary>
        /// Transactional form of UpdateRow: runs the same procedure on rcnn within rtrn, and leaves
        /// opening, committing, rolling back and closing to the caller.
        /// </summary>
        public bool UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            int i = 0;
            clsDALAdditionDeductionParameter pclsdalsp = new clsDALAdditionDeductionParameter();
            try
            {
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spUpdateAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                pclsdalsp.SetParameter(ref pcmmd, vdrAdditionDeduction, clsEnum.enmSQLOperation.Update);

                pcmmd.Connection = rcnn;
                // Must be the transaction begun on rcnn; a transaction from another connection
                // makes ExecuteNonQuery throw.
                pcmmd.Transaction = rtrn;

                i = (int)pcmmd.ExecuteNonQuery();
                // A count of 0 undoes nothing; the caller decides whether a missed update should
                // roll back the whole transaction.
                if (i == 0)
                {
                    pblnReturn = false;
                }
            }
            catch (SqlException)
            {
                pblnReturn = false;
                // A bare throw passes on the same exception with its stack trace intact, so the
                // caller's catch can inspect it and roll back rtrn.
                throw;
            }
            catch (Exception)
            {
                pblnReturn = false;
                throw;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Loads the rows whose company foreign key equals vintFK through
        /// spSelectByFKForAdditionDeductionByCompany. Unlike
        /// SelectAdditionDeductionByPaymentTypeAndCompany, it sends no payment type.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByFKForAdditionDeductionByCompany";
                pcmmd.CommandText = pstrProcedureName;

                // Every foreign-key select and delete in this class uses the @lngFK parameter
                // name; only the procedure name decides which column is matched.
                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // Rows for a second company loaded into the same table are added beside the first
                // company's rows, so reusing one table across companies mixes them.
                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Loads rows keyed on the general ledger foreign key. A true result on a table that
        /// already held other rows does not show that this ledger matched anything.
        /// </summary>
        public bool SelectByFKGeneralLedger(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                // The server resolves procedure names only when the command runs, so a misspelled
                // name shows up only as a SqlException at execution.
                pstrProcedureName = "spSelectByFKForAdditionDeductionByGeneralLedger";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Loads the rows tied to customer vintFK; returns false only when the table is empty after
        /// the load.
        /// </summary>
        public bool SelectByFKCustomer(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByFKForAdditionDeductionByCustomer";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // The reader is consumed by Load before Close, so every row is in the table by the
                // time the connection is released.
                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Loads rows tied to billing rate vintFK through
        /// spSelectByFKForAdditionDeductionByBillingRate. A vintFK of 0 is passed through
        /// unchanged, and the procedure decides what it matches.
        /// </summary>
        public bool SelectByFKBillingRate(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByFKForAdditionDeductionByBillingRate";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Loads rows tied to department vintFK; as with the other foreign-key selects, the
        /// connection is opened and closed within this single call.
        /// </summary>
        public bool SelectByFKDepartment(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByFKForAdditionDeductionByDepartment";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Filters by a portal row status passed as a plain int, so the caller must supply the
        /// stored numeric value; out-of-range numbers are not checked here.
        /// </summary>
        public bool SelectByEnumPortalRowStatus(int venm, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByEnumForAdditionDeductionByPortalRowStatus";
                pcmmd.CommandText = pstrProcedureName;

                // Both enum-based selects use @lngenm; the procedure name alone picks the status
                // or payment-type column.
                pcmmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Selects by payment type without any company parameter. Pass the int of a
        /// GalneRen.Payroll.Enums.PaymentType value, the same conversion
        /// SelectAdditionDeductionByPaymentTypeAndCompany applies itself.
        /// </summary>
        public bool SelectByEnumPaymentType(int venm, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByEnumForAdditionDeductionByPaymentType";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        public bool SelectByWPKAdditionDeduction(int vlngWPK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spSelectByWPKForAdditionDeductionByAdditionDeduction";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = vlngWPK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                rdtAdditionDeduction.Load(pcmmd.ExecuteReader());

                //If it doesn't return any rows then return false so it has no information to fill the controls
                if (rdtAdditionDeduction.Rows.Count == 0) { pblnReturn = false; }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] r = rdtAdditionDeduction.GetErrors();
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Deletes all rows whose company foreign key is vintFK. It returns true when one or more
        /// rows were affected, so a company with no rows gives false rather than an error.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDeleteByFKForAdditionDeductionByCompany";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                // Runs outside any transaction, so the delete commits on its own as soon as the
                // procedure finishes.
                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Deletes rows for general ledger vintFK on a new connection of its own, so it commits
        /// separately from any transaction a caller holds on another connection.
        /// </summary>
        public bool DeleteByFKGeneralLedger(int vintFK)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDeleteByFKForAdditionDeductionByGeneralLedger";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Deletes rows for customer vintFK; for example, 3 matching rows give i = 3 and true, and
        /// none give 0 and false.
        /// </summary>
        public bool DeleteByFKCustomer(int vintFK)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDeleteByFKForAdditionDeductionByCustomer";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Deletes rows for billing rate vintFK; a foreign-key or trigger error raised by the
        /// server comes out through the SqlException branch.
        /// </summary>
        public bool DeleteByFKBillingRate(int vintFK)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDeleteByFKForAdditionDeductionByBillingRate";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }



        /// <summary>
        /// Deletes rows for department vintFK. The boolean only says whether anything was removed,
        /// not how many, because the count in i is not returned.
        /// </summary>
        public bool DeleteByFKDepartment(int vintFK)
        {
            bool pblnReturn = true;
            string pstrProcedureName = "";
            string pstrConnectionString = "";
            int i = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnReturn = clsConnection.GetConnectionString(ref pstrConnectionString);
                SqlConnection pCnn = new SqlConnection(pstrConnectionString);
                SqlCommand pcmmd = new SqlCommand();
                pcmmd.CommandType = CommandType.StoredProcedure;

                pstrProcedureName = "spDeleteByFKForAdditionDeductionByDepartment";
                pcmmd.CommandText = pstrProcedureName;

                pcmmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                pcmmd.Connection = pCnn;

                pCnn.Open();

                i = pcmmd.ExecuteNonQuery();
                if (i == 0)
                {
                    pblnReturn = false;
                }

                pCnn.Close();
            }
            catch (SqlException ex)
            {
                pblnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnReturn = false;
                throw ex;
            }
            return pblnReturn;
        }
    }
}
