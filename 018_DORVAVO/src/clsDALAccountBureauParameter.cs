/*
 * Copies one typed dataset row's account and bureau references into Int parameters on a
 * caller-supplied SqlCommand. A null reference is sent as 0, and the primary key parameter is
 * added only when the operation is an update.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    class clsDALAccountBureauParameter
    {
        #region SetParameter

        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstAccountBureau.tblAccountBureauRow vdrAccountBureau, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean mblnUpdated = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAccountBureau.lngPKAccountBureau;
                }

                // IsNull is checked first because reading a null column through the typed property
                // throws.
                if (vdrAccountBureau.IsNull("lngFKAccount"))
                {
                    rcmd.Parameters.Add("@lngFKAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAccount", SqlDbType.Int).Value = vdrAccountBureau.lngFKAccount;
                }

                if (vdrAccountBureau.IsNull("lngFKBureau"))
                {
                    rcmd.Parameters.Add("@lngFKBureau", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBureau", SqlDbType.Int).Value = vdrAccountBureau.lngFKBureau;
                }
            }
            catch (SqlException et)
            {
                mblnUpdated = false;
                throw et;
            }
            catch (Exception et)
            {
                mblnUpdated = false;
                throw et;
            }

            return mblnUpdated;
        }

        #endregion
    }
}
