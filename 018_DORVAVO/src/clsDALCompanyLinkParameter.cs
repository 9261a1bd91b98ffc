/*
 * Copies one company-link row's two foreign keys, and for updates its key, into named Int
 * parameters on a command the caller built and later executes.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALCompanyLinkParameter
    {
        public bool SetParameter(
            ref SqlCommand rcmd
            , dstCompanyLink.tblCompanyLinkRow vdrCompanyLink            
            , clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnHasData = true;
            try
            {
                // @lngPK is added only for Update, so an Insert command carries just the foreign
                // keys.
                if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                        = vdrCompanyLink.lngPKCompanyLink;
                }
                // IsNull checks the column by name, so a null foreign key is sent as 0 instead of
                // DBNull. The typed property, which throws on a null column, is read only in the
                // else branch.
                if(vdrCompanyLink.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value
                    = vdrCompanyLink.lngFKCompany;
                }
                // The same null-to-0 rule applies to the second foreign key. A row with
                // lngFKCompany 7 and a null lngFKCompanyLinkedTo sends 7 and 0.
                if(vdrCompanyLink.IsNull("lngFKCompanyLinkedTo"))
                {
                    rcmd.Parameters.Add("@lngFKCompanyLinkedTo", SqlDbType.Int).Value = 0;
                }
                else
                {
                rcmd.Parameters.Add("@lngFKCompanyLinkedTo", SqlDbType.Int).Value
                    = vdrCompanyLink.lngFKCompanyLinkedTo;
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }
    }
}
