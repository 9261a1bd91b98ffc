/*
 * Reads addition and deduction rows from a view into a typed table that the caller passes in. Rows
 * can be selected by key or all at once, or filtered by a PortalRowStatus value, optionally
 * limited to rows whose parent was sent or to one company. Each method opens its own connection
 * from clsConnection's connection string, loads the reader into the table and returns false when
 * the table is empty. Exceptions are rethrown with a bare throw, which keeps their original stack
 * trace.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
    public class clsDALPortalAdditionDeduction
    {
        public bool SelectRow(int vintPK, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                // A false flag from GetConnectionString is carried to the return value unless an
                // exception is raised.
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spxSelectPortalAdditionDeduction";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // PK parameter
                cmdInsightnet.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                // Load appends to any rows already in the table, so passing a filled table makes
                // the empty check below reflect its old contents too.
                rdtPortalAdditionDeduction.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    mblnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException)
            {
                mblnReturn = false;
                // The false assigned just above never reaches the caller, because the bare throw
                // ends the method with the exception and its original stack trace.
                throw;
            }
            catch (Exception)
            {
                mblnReturn = false;
                throw;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Loads every row the all-rows procedure returns, with no parameters; false when the table
        /// is empty.
        /// </summary>
        public bool SelectRows(ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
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
                mstrSQLSprocName = "spxSelectPortalAdditionDeductionAll";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                rdtPortalAdditionDeduction.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    mblnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException)
            {
                mblnReturn = false;
                throw;
            }
            catch (Exception)
            {
                mblnReturn = false;
                throw;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Loads rows whose status matches enmPortalRowStatus; the enum is cast to its integer
        /// value because the parameter is declared as Int.
        /// </summary>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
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
                mstrSQLSprocName = "spxSelectPortalAdditionDeductionPendingUpload";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                // An empty result here means no row currently has the requested status, which the
                // method reports as false.
                rdtPortalAdditionDeduction.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    mblnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException)
            {
                mblnReturn = false;
                throw;
            }
            catch (Exception)
            {
                mblnReturn = false;
                throw;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Same status filter as SelectRowsPendingUpload, but through the procedure for rows whose
        /// parent was sent; which parent counts as sent is decided inside the procedure.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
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
                mstrSQLSprocName = "spxSelectPortalAdditionDeductionPendingUploadWhereParentSent";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                rdtPortalAdditionDeduction.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    mblnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException)
            {
                mblnReturn = false;
                throw;
            }
            catch (Exception)
            {
                mblnReturn = false;
                throw;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Filters by status and by company key vlngFKCompany; with a stored-procedure command,
        /// parameters are matched by name, so the order in which the two are added does not matter.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnReturn = true;
            string strSQLSprocName = "";
            string strConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                blnReturn = clsConnectionObject.GetConnectionString(ref strConnection);
                SqlConnection cnnInsightnet = new SqlConnection(strConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                strSQLSprocName = "spxSelectPortalAdditionDeductionPendingUploadByCompany";
                cmdInsightnet.CommandText = strSQLSprocName;

                //FK parameter
                cmdInsightnet.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmdInsightnet.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                // As in the other methods, false here means only that the table is empty after
                // loading, not that anything failed.
                rdtPortalAdditionDeduction.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    blnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }
    }
}
