using System;
using DORVAVO;
using System.Linq;
using System.Security;
using System.Data.SqlClient;
using System.Data;


namespace DORVAVO
{
    /// <summary>
    /// This class has been created to set sql parameters for  spNestSubmissionPayLink stored procedure
    /// <para> This class has been created to SetParameters on   corresponding table"/></para>
    /// </summary>
	class clsDALNestSubmissionPayLinkParameter
	{
        /// <summary>
        /// This method is used to set sql parameters for    spNestSubmissionPayLink
        /// This method takes a single row from the typed dataset and validates the rows to ensure it is of the correct type
        /// and also maps the sql parameter names to the dataset colum names for selects, inserts and updates to the calling stored procedure
        /// </summary>
        /// <param name="rcmd" >Sql Command Object that the parameters values are being set onto</param>
        /// <param name="vdrNestSubmissionPayLink" >typed data row from dataset for table being passed </param>
        /// <param name="venmSQLOperation" >operation being performed on table</param>
        /// <returns>This method returns a flag indicating success of setting the parameters</returns>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, Datasets.Standard.dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Assume that the Parameters will be set
            bool blnParameterSet = true;

            // Parameters are bound by name, so the order of the blocks below is free, but each
            // name must match the procedure's.
            try
            {
                // Only Update sends the row's own key; Insert relies on the procedure to generate
                // it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // This is read without a null check, so a row whose key column is DBNull
                    // throws StrongTypingException here.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink;
                }

                if (vdrNestSubmissionPayLink.IsNull("lngFKNestTransaction"))
                {

                    // A missing transaction key is sent as 0, so the link row points at key 0
                    // instead of holding a null reference.
                    rcmd.Parameters.Add("@lngFKNestTransaction", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngFKNestTransaction", System.Data.SqlDbType.Int).Value = vdrNestSubmissionPayLink.lngFKNestTransaction;

                }


                if (vdrNestSubmissionPayLink.IsNull("lngFKPay"))
                {

                    // A missing pay key is sent as 0 in the same way, and this is
                    // indistinguishable from a real key of 0.
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = vdrNestSubmissionPayLink.lngFKPay;

                }




            }

            catch (SqlException exc)
            {
                blnParameterSet = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnParameterSet = false;
                throw (exc);
            }

            // Failures are rethrown rather than reported as false, so callers only ever see true.
            return blnParameterSet;

        }
    }
}
