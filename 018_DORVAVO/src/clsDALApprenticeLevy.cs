/*
 * Reads apprentice-levy figures for one company through two stored procedures, each on its own
 * connection built from the string that clsConnection supplies. One method loads the matching view
 * rows into a table the caller owns. The other reads a single summed value for a company and pay
 * period. Both report "nothing found" as false and pass database or other failures on to the
 * caller as exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    public class clsDALApprenticeLevy
    {
        /// <summary>
        /// Fills the caller's table with the view rows for one company. Returns false when the
        /// company has none. The connection is disposed before returning.
        /// </summary>
        public bool SelectRowsForApprenticeLevyNIGrsByCompany(
            int vlngPKCompany,
            ref dstxApprenticeLevyNIGrsByCompany.vwApprenticeLevyNIGrsByCompanyDataTable rdtApprenticeLevyNIGrsByCompany)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection lobjConn = new clsConnection();
                // The result of fetching the connection string seeds the return value, and later
                // steps only ever set it to false, so a false here is returned even when the query
                // finds rows.
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectApprenticeLevyNIGrsByCompany";
                System.Data.SqlClient.SqlParameter vlngPKCompanyParam = new SqlParameter("@lngPKCompany", vlngPKCompany);
                cmd.Parameters.Add(vlngPKCompanyParam);

                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;

                cnn.Open();
                // Load adds to whatever the table already holds, so rows from an earlier call stay
                // unless the caller clears the table, and the count check below counts them too.
                rdtApprenticeLevyNIGrsByCompany.Load(cmd.ExecuteReader());
                if (rdtApprenticeLevyNIGrsByCompany.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                }

            }
            catch (SqlException)
            {
                blnSuccess = false;
                // Rethrown with a bare throw, so the caller gets the original exception and the
                // false just set is not returned.
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        public bool SelectApprenticeLevyNIGrsByCompanyAndPeriodSUM(
            int vlngPKCompany,
            int vintPayPeriod,
            ref double rdblTotalPayBill)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectApprenticeLevyNIGrsByCompanyAndPeriodSUM";
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                cmd.Parameters.Add("@intPayPeriod", SqlDbType.Int).Value = vintPayPeriod;

                cmd.CommandText = @strStoredProcedureName;
                cmd.Connection = cnn;

                cnn.Open();
                Object lobjResult = cmd.ExecuteScalar();
                // A null scalar leaves the caller's incoming total unchanged, so the test below
                // then judges that earlier value.
                if (lobjResult != null)
                {
                    rdblTotalPayBill = Convert.ToDouble(lobjResult);
                }
                // A total of 0 or less reports false. For example, a sum of 1250.5 returns true
                // with that value, while a sum of 0 returns false with 0.
                if (rdblTotalPayBill <= 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
                }

            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }
    }
}
