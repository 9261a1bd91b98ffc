/*
 * Reads, inserts, updates and deletes account rows through stored procedures, one procedure per
 * operation. Most methods get a connection string from clsConnection, open a fresh SqlConnection,
 * run one command and close the connection in a finally block. The overloads of InsertRow and
 * UpdateRow that take a connection and a transaction run on the caller's instead, leaving opening,
 * committing and closing to the caller. Row values reach the insert and update procedures through
 * clsDALPortalAccountParameter.SetParameter. Reads return false when the table ends up empty,
 * writes when the reported row count is zero, and every caught exception is rethrown.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALPortalAccount
    {
        public bool SelectRow(int vintPK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                // A false flag from GetConnectionString is kept as the return value unless a later
                // step sets false again or throws, so callers can see false with rows loaded.
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spSelect1PortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // PK parameter
                cmdInsightnet.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                // The inner try/finally closes the connection even when loading or the count check
                // throws; the outer catch blocks then pass the exception on to the caller.
                try
                {
                    // Load appends to rows already present in the table, so the count below
                    // includes earlier contents as well as this result.
                    rdtPortalAccount.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalAccount.Rows.Count == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Loads every account row; no parameter is sent, so which rows come back is decided
        /// entirely by the all-rows procedure.
        /// </summary>
        public bool SelectRows(ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spSelectAllPortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    rdtPortalAccount.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalAccount.Rows.Count == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Deletes the account with key vintPK on a connection of its own; true means the procedure
        /// reported a row count other than zero.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            int mintRowsAffected = 0;
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spDelete1PortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // PK parameter
                cmdInsightnet.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    // ExecuteNonQuery returns the row count the server reports; only exactly 0
                    // maps to false, so -1, which SQL Server returns when the procedure turns
                    // counts off, still yields true.
                    mintRowsAffected = cmdInsightnet.ExecuteNonQuery();
                    if (mintRowsAffected == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Runs the delete-all procedure with no parameters; the return follows the same count rule
        /// as DeleteRow, false only on a reported count of 0.
        /// </summary>
        public bool DeleteRows()
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            int mintRowsAffected = 0;
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spDeleteAllPortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    mintRowsAffected = cmdInsightnet.ExecuteNonQuery();
                    if (mintRowsAffected == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Inserts vdrPortalAccount on its own connection and hands back the new key through
        /// rintPKRowJustInserted; the return stays true on every path that does not throw, unless
        /// GetConnectionString returned false.
        /// </summary>
        public bool InsertRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref int rintPKRowJustInserted)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            clsDALPortalAccountParameter clsInputParameterObject = new clsDALPortalAccountParameter();
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spInsertPortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;
                // All procedure parameters come from SetParameter, which receives the command by
                // ref with the row and Insert as the operation; this method adds none itself, so
                // it must run before the command executes.
                clsInputParameterObject.SetParameter(ref cmdInsightnet, vdrPortalAccount, clsEnum.enmSQLOperation.Insert);

                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    // ExecuteScalar yields the first column of the first row, and the unboxing
                    // cast needs that to be a SQL int: a null or a decimal result throws, leaving
                    // rintPKRowJustInserted at its previous value.
                    rintPKRowJustInserted = (int)cmdInsightnet.ExecuteScalar();
                }
                finally
                {
                    // Closing here in finally releases the connection whether or not the insert or
                    // the cast threw.
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Transactional overload of the same insert: the caller must supply an open rcnn and the
        /// transaction begun on it, and decides whether to commit or roll back; this method opens
        /// and closes nothing and never reassigns either ref argument.
        /// </summary>
        public bool InsertRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            clsDALPortalAccountParameter clsInputParameterObject = new clsDALPortalAccountParameter();
            try
            {
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spInsertPortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;
                clsInputParameterObject.SetParameter(ref cmdInsightnet, vdrPortalAccount, clsEnum.enmSQLOperation.Insert);

                cmdInsightnet.Connection = rcnn;
                // SqlCommand refuses to execute on a connection with a pending local transaction
                // unless Transaction is set to it, so this line is needed for the command to run
                // at all inside the caller's unit of work.
                cmdInsightnet.Transaction = rtrn;
                // The same int cast rule as the standalone insert applies; if it throws, the
                // exception reaches the caller with the transaction still open for it to roll
                // back.
                rintPKRowJustInserted = (int)cmdInsightnet.ExecuteScalar();
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Updates the account described by vdrPortalAccount on its own connection; false means the
        /// procedure reported zero rows affected.
        /// </summary>
        public bool UpdateRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            int mintRowsAffected = 0;
            clsDALPortalAccountParameter clsInputParameterObject = new clsDALPortalAccountParameter();
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spUpdatePortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;
                // Same SetParameter call as InsertRow except that Update is passed as the
                // operation, so the command's parameters are built for the update procedure.
                clsInputParameterObject.SetParameter(ref cmdInsightnet, vdrPortalAccount, clsEnum.enmSQLOperation.Update);

                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    mintRowsAffected = cmdInsightnet.ExecuteNonQuery();
                    if (mintRowsAffected == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    // The connection is closed here whether the update succeeded, affected no rows
                    // or threw.
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Update on the caller's connection and transaction; a false return rolls nothing back, so
        /// the caller must check it before committing if a zero-row update should abort the batch.
        /// </summary>
        public bool UpdateRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            int mintRowsAffected = 0;
            clsDALPortalAccountParameter clsInputParameterObject = new clsDALPortalAccountParameter();
            try
            {
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spUpdatePortalAccount";
                cmdInsightnet.CommandText = mstrSQLSprocName;
                clsInputParameterObject.SetParameter(ref cmdInsightnet, vdrPortalAccount, clsEnum.enmSQLOperation.Update);

                cmdInsightnet.Connection = rcnn;
                cmdInsightnet.Transaction = rtrn;
                // Runs inside rtrn; the change becomes permanent only when the caller commits that
                // transaction.
                mintRowsAffected = cmdInsightnet.ExecuteNonQuery();
                if (mintRowsAffected == 0)
                {
                    mblnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        public bool SelectByFKAEContact(int vintFK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;

                mstrSQLSprocName = "spSelectByFKForPortalAccountByAEContact";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // FK parameter
                cmdInsightnet.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    // As in the other reads, rows already in rdtPortalAccount are kept and counted
                    // alongside the new ones.
                    rdtPortalAccount.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalAccount.Rows.Count == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        public bool SelectByFKCredential(int vintFK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;

                mstrSQLSprocName = "spSelectByFKForPortalAccountByCredential";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // FK parameter
                cmdInsightnet.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    rdtPortalAccount.Load(cmdInsightnet.ExecuteReader());
                    if (rdtPortalAccount.Rows.Count == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Deletes the accounts linked to AEContact key vintFK; one call can remove several rows,
        /// and only a reported count of 0 returns false.
        /// </summary>
        public bool DeleteByFKAEContact(int vintFK)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            int mintRowsAffected = 0;
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;

                mstrSQLSprocName = "spDeleteByFKForPortalAccountByAEContact";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // FK parameter
                cmdInsightnet.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    // A count above 1 is normal here, since every account carrying this foreign
                    // key is affected by one call.
                    mintRowsAffected = cmdInsightnet.ExecuteNonQuery();
                    if (mintRowsAffected == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        public bool DeleteByFKCredential(int vintFK)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            int mintRowsAffected = 0;
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;

                mstrSQLSprocName = "spDeleteByFKForPortalAccountByCredential";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // FK parameter
                cmdInsightnet.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                try
                {
                    mintRowsAffected = cmdInsightnet.ExecuteNonQuery();
                    if (mintRowsAffected == 0)
                    {
                        mblnReturn = false;
                    }
                }
                finally
                {
                    // Closing in finally releases the connection even when ExecuteNonQuery throws,
                    // before the outer catch rethrows.
                    cnnInsightnet.Close();
                }
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }
    }
}
