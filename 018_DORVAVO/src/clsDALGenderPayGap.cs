/*
 * Loads gender pay gap employee pay rows for one company and tax year from the database into a
 * list of GenderPayGapEmployee records. SelectRowsGenderPayGapEmployee gets a connection string
 * from clsConnection and prepares the spxSelectGenderPayGapEmployees stored procedure with the
 * company key and the last day of the tax year. It then opens the connection and passes the
 * command to PopulateList, which runs it and appends one record per result row to the caller's
 * list. Rows are added through ref parameters, so they build up on whatever list the caller passed
 * in. Errors are rethrown to the caller and are not reported through the return value.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Lists.StoredProcedure;

namespace DORVAVO
{

    public class clsDALGenderPayGap{

        /// <summary>
        /// Returns false only when the list is still empty after loading, and any exception
        /// propagates instead. The empty check covers the whole list, so a list passed in with
        /// existing items gives true even if the procedure returned no rows.
        /// </summary>
        public bool SelectRowsGenderPayGapEmployee(ref List<GenderPayGapEmployee> rlsGenderPayGapEmployee, int vlngPKCompany, DateTime vdtmLastDayInTaxYear)
            {
              
            bool success = true;
            string strConnString = "";
            try
            {
                clsConnection objConn = new clsConnection();
                success = objConn.GetConnectionString(ref strConnString);

                // The using block disposes the connection even when the query throws, so the
                // explicit Close is reached only on success.
                using (SqlConnection conDB = new SqlConnection(strConnString))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;

                cmdDB.CommandText = "spxSelectGenderPayGapEmployees";
                cmdDB.Parameters.Add("@lngPKCompany", System.Data.SqlDbType.Int).Value = vlngPKCompany;
                cmdDB.Parameters.Add("@dtmLastDayInTaxYear", System.Data.SqlDbType.DateTime).Value = vdtmLastDayInTaxYear;
                cmdDB.Connection = conDB;
                // The connection must be open before PopulateList executes the reader.
                conDB.Open();
                PopulateList(ref cmdDB, ref rlsGenderPayGapEmployee);
                if (rlsGenderPayGapEmployee.Count == 0)
                {
                    success = false;
                }
                conDB.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                success = false;
                throw se;
            }
            catch (System.Exception e)
            {
                success = false;
                throw e;
            }
            return success;
        }

        /// <summary>
        /// Returns true whenever it returns, because every failure path rethrows. The reader is
        /// disposed when the loop ends or throws.
        /// </summary>
        private bool PopulateList(ref SqlCommand rcmd, ref List<GenderPayGapEmployee> rlsGenderPayGapEmployee)
        {
            bool success = true;
            try
            {
                using (SqlDataReader rdr = rcmd.ExecuteReader())
               
                while (rdr.Read())
                {
                		GenderPayGapEmployee rec = new GenderPayGapEmployee();
                    // ToString turns a database null into an empty string for text columns. The
                    // direct casts below throw InvalidCastException on a null, which ends the
                    // whole load.
                    rec.strForenames = rdr["strForenames"].ToString();
                    rec.strSurname = rdr["strSurname"].ToString();
                    rec.strStaffNo = rdr["strStaffNo"].ToString();
                    rec.lngPKEmployee = (int)rdr["lngPKEmployee"];
                    rec.lngFKCompany = (int)rdr["lngFKCompany"];
                    rec.lngPayWM = (int)rdr["lngPayWM"];
                    rec.dtmPayDate = (DateTime)rdr["dtmPayDate"];
                    // Each double cast is an unboxing cast, so the column must arrive as a SQL
                    // float. A real or decimal column would fail here.
                    rec.dblSMP = (double)rdr["dblSMP"];
                    rec.dblSSP = (double)rdr["dblSSP"];
                    rec.dblSPP = (double)rdr["dblSPP"];
                    rec.dblSAP = (double)rdr["dblSAP"];
                    rec.lngGender = (int)rdr["lngGender"];
                    rec.lngPKPay = (int)rdr["lngPKPay"];

                    rec.dblAmount = (double)rdr["dblAmount"];
                    rec.dblRate = (double)rdr["dblRate"];
                    rec.blnHours = (bool)rdr["blnHours"];
                    rec.dblNumberOfHours = (double)rdr["dblNumberOfHours"];
                    rec.dblBonus = (double)rdr["dblBonus"];
                    rec.strPayrollStatus = rdr["strPayrollStatus"].ToString();
                    rec.dblBasicHrs = (double)rdr["dblBasicHrs"];
                    rec.dblBasicRate = (double)rdr["dblBasicRate"];
                    rec.dblBasicPay = (double)rdr["dblBasicPay"];

                    rec.lngenmPayRecordPayFrequency = (int)rdr["lngenmPayRecordPayFrequency"];
                    rec.lngenmPayHistoryPayFrequency = (int)rdr["lngenmPayHistoryPayFrequency"];
                    rec.dblPayHistoryForPeriodPayRate = (double)rdr["dblPayHistoryForPeriodPayRate"];
                    rec.dblPayHistoryForPeriodSalary = (double)rdr["dblPayHistoryForPeriodSalary"];
                    // This column is read as a bool despite its dbl prefix, so it must come back
                    // as a bit.
                    rec.dblPayHistoryForPeriodSalaried = (bool)rdr["dblPayHistoryForPeriodSalaried"];
                    rec.dblPayHistoryForPeriodStdHours = (double)rdr["dblPayHistoryForPeriodStdHours"];
                    // Records are appended in the order the procedure returns them.
                    rlsGenderPayGapEmployee.Add(rec);
                 }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                success = false;
                throw se;
            }
            catch (System.Exception e)
            {
                success = false;
                throw e;
            }
            return success;
        }


    }
}
