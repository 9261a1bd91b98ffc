/*
 * Fills a stored-procedure command with one parameter per column of a PayASPP row, so the stored
 * procedure gets a value for each of these columns. Each column that is null in the row is sent as
 * a fixed default instead (zero, false, an empty string or
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE), so no DBNull reaches SQL Server. The key parameter is
 * added only for updates; the operation type passed in decides this.
 */
using System;
using System.Data.SqlClient;//Caters for the passing in Sql Server format
//Do not user this code, below, on it's own, it is part of the DAL and BLL framework

namespace DORVAVO
{

	/// <summary>
	/// Holds no state, so a fresh instance per command works as well as a shared one.
	/// </summary>
	internal class clsDALPayASPPParameter
	{
        /// <summary>
        /// Parameters are appended to rcmd, so it should not already hold them; calling this twice
        /// on one command adds every name a second time.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;//Will be returned as true or false

            try
            {
                //PK
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPayASPP.lngPKPayASPP;
                }

                //FK
				if (vdrPayASPP.IsNull("lngFKPay"))
                {
					rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = 0; //Cannot have a FK tht is null in the database
                }
                else
                {
					rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = vdrPayASPP.lngFKPay;
                }
                //Other Parameters
                if (vdrPayASPP.IsNull("dtmASPPThisPeriodStartDate"))
                {
					// A null date is stored as the default value, so reading the row back gives
					// that value, not null.
					rcmd.Parameters.Add("@dtmASPPThisPeriodStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
					rcmd.Parameters.Add("@dtmASPPThisPeriodStartDate", System.Data.SqlDbType.DateTime).Value = vdrPayASPP.dtmASPPThisPeriodStartDate;
                }
                if (vdrPayASPP.IsNull("dtmASPPThisPeriodEndDate"))
                {
					rcmd.Parameters.Add("@dtmASPPThisPeriodEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
					rcmd.Parameters.Add("@dtmASPPThisPeriodEndDate", System.Data.SqlDbType.DateTime).Value = vdrPayASPP.dtmASPPThisPeriodEndDate;
                }
                if (vdrPayASPP.IsNull("dblASPPThisPeriodAmount"))
                {
					// A null amount goes in as 0.0, so after saving an unset amount cannot be told
					// apart from a real zero.
					rcmd.Parameters.Add("@dblASPPThisPeriodAmount", System.Data.SqlDbType.Float).Value = 0.0D;
                }
                else
                {
					rcmd.Parameters.Add("@dblASPPThisPeriodAmount", System.Data.SqlDbType.Float).Value = vdrPayASPP.dblASPPThisPeriodAmount;
                }
                if (vdrPayASPP.IsNull("blnASPPNotDue"))
                {
					rcmd.Parameters.Add("@blnASPPNotDue", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
					rcmd.Parameters.Add("@blnASPPNotDue", System.Data.SqlDbType.Bit).Value = vdrPayASPP.blnASPPNotDue;
                }
                if (vdrPayASPP.IsNull("strASPPNotDueReason"))
                {
					// NVarChar is added without a size, so SqlClient infers it from the string
					// passed; a null reason becomes an empty string of length 0.
					rcmd.Parameters.Add("@strASPPNotDueReason", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
					rcmd.Parameters.Add("@strASPPNotDueReason", System.Data.SqlDbType.NVarChar).Value = vdrPayASPP.strASPPNotDueReason;
                }
                if (vdrPayASPP.IsNull("dblBFKITDaysTaken"))
                {
					rcmd.Parameters.Add("@dblBFKITDaysTaken", System.Data.SqlDbType.Float).Value = 0.0D;
                }
                else
                {
					rcmd.Parameters.Add("@dblBFKITDaysTaken", System.Data.SqlDbType.Float).Value = vdrPayASPP.dblBFKITDaysTaken;
                }
                if (vdrPayASPP.IsNull("dblKITDaysTakenThisPeriod"))
                {
					rcmd.Parameters.Add("@dblKITDaysTakenThisPeriod", System.Data.SqlDbType.Float).Value = 0.0D;
                }
                else
                {
					rcmd.Parameters.Add("@dblKITDaysTakenThisPeriod", System.Data.SqlDbType.Float).Value = vdrPayASPP.dblKITDaysTakenThisPeriod;
                }
                if (vdrPayASPP.IsNull("lngWeekNo"))
                {
					rcmd.Parameters.Add("@lngWeekNo", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
					rcmd.Parameters.Add("@lngWeekNo", System.Data.SqlDbType.Int).Value = vdrPayASPP.lngWeekNo;
                }

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // Returns true whenever it returns at all, because both catch blocks rethrow, so
            // callers see failures only as exceptions.
            return blnSuccess;
        }

	}

}
