/*
 * Reads, inserts, updates and deletes personal-rep rows, with each method calling one named stored
 * procedure and either filling a typed dstPersonalRep table or counting the rows affected. Most
 * methods get a connection string from clsConnection, open their own SqlConnection, run the
 * command and close it again. The InsertRow and UpdateRow overloads that take a connection and a
 * transaction run on the caller's connection instead, and leave opening, committing and closing to
 * the caller. Insert and update pass the row to clsDALPersonalRepParameter to build the column
 * parameters. The bool result marks an empty or no-effect outcome, while every exception is
 * rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{

    /// <summary>
    /// This is the concrete data access layer for the table personalrep  Code written here
    /// implements the abstract functions declared in the abstract base class
    /// </summary>
    ///
    /// <lastupdated>
    ///     02/06/2020
    /// </lastupdated>
    public class clsDALPersonalRep
    {

        /// <summary>
        /// Loads the row whose key is vintPK into rdtPersonalRep and returns false when the table
        /// has no rows afterwards. The count covers the whole table, so rows already in the table
        /// before the call make the result true even if the key matched nothing.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                // The connection-string result becomes the starting return value. Later steps can
                // only set it to false, so a false here stays false even when rows are found.
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spSelect1PersonalRep";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                // Load adds the returned rows to the table passed by ref, merging them with
                // existing rows that have the same primary key if the table defines one.
                rdtPersonalRep.Load(dcmd.ExecuteReader());

                if (rdtPersonalRep.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                // SQL errors reach the caller as the rethrown exception, not as a false return.
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Loads every row that spSelectAllPersonalRep returns. If rdtPersonalRep starts empty, an
        /// empty database table gives false.
        /// </summary>
        public bool SelectRows(ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spSelectAllPersonalRep";
                dcmd.CommandText = strSP;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPersonalRep.Load(dcmd.ExecuteReader());

                if (rdtPersonalRep.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes the row keyed by vintPK, and the affected-row count from ExecuteNonQuery decides
        /// the result. A count of 0, as for a key that matches nothing, returns false; a count of 1
        /// returns true.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";
            int i = 0;

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spDelete1PersonalRep";
                dcmd.CommandText = strSP;
                dcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                // If the stored procedure suppresses row counts, ExecuteNonQuery returns -1, which
                // is not 0 and so counts as success.
                i = dcmd.ExecuteNonQuery();

                if (i == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Removes all rows through spDeleteAllPersonalRep and takes no key. Deleting from a table
        /// that is already empty affects 0 rows and returns false rather than throwing.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";
            int i = 0;

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spDeleteAllPersonalRep";
                dcmd.CommandText = strSP;

                dcmd.Connection = dcnn;
                dcnn.Open();
                i = dcmd.ExecuteNonQuery();

                if (i == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Inserts a new row on its own connection and writes the new key into
        /// rintPKRowJustInserted. There is no row-count check, so the return value reflects only
        /// the connection-string step.
        /// </summary>
        public bool InsertRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";
            /// Now create the parameter object
            clsDALPersonalRepParameter pobjNewPersonalRepPara = new clsDALPersonalRepParameter();

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spInsertPersonalRep";
                dcmd.CommandText = strSP;

                /// Call the SetParameter to set up the parameters in the command 
                pobjNewPersonalRepPara.SetParameter(ref dcmd, vdrPersonalRep, clsEnum.enmSQLOperation.Insert);

                // The parameters are built before the connection opens, so an exception from the
                // parameter helper is raised before any database round trip.
                dcmd.Connection = dcnn;
                dcnn.Open();
                // ExecuteScalar returns the first column of the first row the procedure selects,
                // and that value must be the new key as an int. A null result, or a value of
                // another type such as a bigint or a decimal, makes the unboxing cast throw.
                rintPKRowJustInserted = (int)dcmd.ExecuteScalar();
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Runs the same insert inside the caller's transaction, so rcnn must already be open and
        /// rtrn must belong to it. The method never opens, closes, commits or rolls back, so the
        /// new row is kept only once the caller commits rtrn. The ref parameters are read but not
        /// reassigned.
        /// </summary>
        public bool InsertRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSP = "";

            /// Now create the parameter object
            clsDALPersonalRepParameter pobjNewPersonalRepPara = new clsDALPersonalRepParameter();

            try
            {
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spInsertPersonalRep";
                dcmd.CommandText = strSP;

                /// Call the SetParameter to set up the parameters in the command 
                pobjNewPersonalRepPara.SetParameter(ref dcmd, vdrPersonalRep, clsEnum.enmSQLOperation.Insert);

                dcmd.Connection = rcnn;
                // SqlClient will not run a command on a connection with a pending local
                // transaction unless Transaction is set to that transaction, so this assignment is
                // needed for the insert to execute.
                dcmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)dcmd.ExecuteScalar();
            }
            catch (SqlException dsqlExcep) { blnSuccess = false; throw dsqlExcep; }
            catch (Exception dExcep) { blnSuccess = false; throw dExcep; }
            return blnSuccess;
        }


        /// <summary>
        /// Saves vdrPersonalRep through spUpdatePersonalRep and passes the Update operation to the
        /// parameter helper. Returns false when the command affects no rows, for example when no
        /// stored row matches.
        /// </summary>
        public bool UpdateRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";
            int i = 0;
            /// Now create the parameter object
            clsDALPersonalRepParameter pobjNewPersonalRepPara = new clsDALPersonalRepParameter();

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spUpdatePersonalRep";
                dcmd.CommandText = strSP;

                /// Call the SetParameter to set up the parameters in the command 
                pobjNewPersonalRepPara.SetParameter(ref dcmd, vdrPersonalRep, clsEnum.enmSQLOperation.Update);

                dcmd.Connection = dcnn;
                dcnn.Open();
                i = dcmd.ExecuteNonQuery();

                if (i == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transaction-bound form of UpdateRow with the same zero-rows rule. As with the
        /// transactional insert, the caller supplies an open connection and its transaction and
        /// alone decides whether the change is committed.
        /// </summary>
        public bool UpdateRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSP = "";
            int i = 0;

            /// Create the parameter object
            clsDALPersonalRepParameter pobjNewPersonalRepPara = new clsDALPersonalRepParameter();

            try
            {
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spUpdatePersonalRep";
                dcmd.CommandText = strSP;

                /// Call the SetParameter to set up the parameters in the command 
                pobjNewPersonalRepPara.SetParameter(ref dcmd, vdrPersonalRep, clsEnum.enmSQLOperation.Update);

                dcmd.Connection = rcnn;
                dcmd.Transaction = rtrn;
                i = dcmd.ExecuteNonQuery();

                // A false result does not undo anything here; rolling back rtrn is the caller's
                // decision.
                if (i == 0) { blnSuccess = false; }
            }
            catch (SqlException dsqlExcep) { blnSuccess = false; throw dsqlExcep; }
            catch (Exception dExcep) { blnSuccess = false; throw dExcep; }
            return blnSuccess;
        }


        /// <summary>
        /// Loads the personal-rep rows whose title foreign key equals vintFK, with the same
        /// empty-table rule as SelectRow.
        /// </summary>
        public bool SelectByFKTitlePersonalRep(int vintFK, ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spSelectByFKForPersonalRepByTitlePersonalRep";
                dcmd.CommandText = strSP;

                // With CommandType.StoredProcedure, SqlClient binds parameters by name, so @lngFK
                // must match the name the procedure declares.
                dcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPersonalRep.Load(dcmd.ExecuteReader());

                if (rdtPersonalRep.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Loads the personal-rep rows linked to the employee key vintFK. An employee with none
        /// gives false when the table starts empty.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spSelectByFKForPersonalRepByEmployee";
                dcmd.CommandText = strSP;

                dcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                rdtPersonalRep.Load(dcmd.ExecuteReader());

                if (rdtPersonalRep.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes every personal-rep row whose title foreign key is vintFK. The result is false
        /// only when no row matched, and a count above 1 still counts as success.
        /// </summary>
        public bool DeleteByFKTitlePersonalRep(int vintFK)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";
            int i = 0;

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spDeleteByFKForPersonalRepByTitlePersonalRep";
                dcmd.CommandText = strSP;

                dcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                i = dcmd.ExecuteNonQuery();

                if (i == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes all personal-rep rows for the employee key vintFK, using the same affected-row
        /// rule as DeleteByFKTitlePersonalRep.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            string strSP = "";
            string vstrConn = "";
            int i = 0;

            try
            {
                clsConnection pobjConn = new clsConnection();
                blnSuccess = pobjConn.GetConnectionString(ref vstrConn);

                SqlConnection dcnn = new SqlConnection(vstrConn);
                SqlCommand dcmd = new SqlCommand();
                dcmd.CommandType = CommandType.StoredProcedure;

                strSP = "spDeleteByFKForPersonalRepByEmployee";
                dcmd.CommandText = strSP;

                dcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dcmd.Connection = dcnn;
                dcnn.Open();
                i = dcmd.ExecuteNonQuery();

                if (i == 0)
                {
                    blnSuccess = false;
                }
                dcnn.Close();
            }
            catch (SqlException dsqlExcep) 
            {
                blnSuccess = false;
                throw dsqlExcep;
            }
            catch (Exception dExcep) 
            {
                blnSuccess = false;
                throw dExcep;
            }
            return blnSuccess;
        }
    }
}
