/*
 * Copies a typed report message link row into stored-procedure parameters on a caller's command
 * for insert or update. Null foreign keys are sent as 0 and a null message as an empty string, and
 * the key parameter is added only for updates.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    internal class clsDALReportMessageLinkParameter
    {
        //=== C
        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Nothing in the method sets this to false without also throwing, so it returns true
            // whenever it returns at all.
            Boolean blnReturn = true;

            try
            {
                // Insert leaves the key out so the database assigns it, while Update needs the key
                // to choose the row to change.
                if ((venmSQLOperation == clsEnum.enmSQLOperation.Update))
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrReportMessageLink.lngPKReportMessageLink;
                }

                // Checking IsNull first avoids reading the typed property of a null column. A row
                // with no company therefore sends @lngFKCompany = 0.
                if (vdrReportMessageLink.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrReportMessageLink.lngFKCompany;
                }

                if (vdrReportMessageLink.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrReportMessageLink.lngFKEmployee;
                }

                if (vdrReportMessageLink.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrReportMessageLink.lngFKUser;
                }

                // A null message is sent as an empty VarChar string and not as a database null.
                if (vdrReportMessageLink.IsNull("strMessage"))
                {
                    rcmd.Parameters.Add("@strMessage", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strMessage", SqlDbType.VarChar).Value = vdrReportMessageLink.strMessage;
                }
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }
    }
}
