using System;


using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills the parameters for a pension fund to credential link. Either null key becomes 0.
    /// </summary>
    internal class clsDALPensionFundtoCredentialParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
                                          dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential,
                                          clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;

            try
            {
                // ref keyword used for the parameters - since the command variable here is not created within this SetParameter() method
                // where it does not get returned back to the calling method unless we use the ref method
                // CR reference is in a file called dstPensionFundtoCredential.Designer.cs

                // if the operation is update we need to add a PK to the query - this section is never used for deletes as the deletes are in a differnet SP
                // for update only do we need this PK as a parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The update key must be present in the row, because the typed property throws
                    // on a null.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionFundtoCredential.lngPKPensionFundtoCredential;
                }

                // we don't want to save a null value foreign key as part of the CRUD modifier for forms - for all foreign keys we want to add a parameter "unknown"/0 value if its null
                // this means we always have something in the FK contraint field 
                if (vdrPensionFundtoCredential.IsNull("lngFKPensionFund"))
                {
                    // Null becomes 0, so the row is saved pointing at key 0 rather than having no
                    // link.
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrPensionFundtoCredential.lngFKPensionFund;
                }

                if (vdrPensionFundtoCredential.IsNull("lngFKCredential"))
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrPensionFundtoCredential.lngFKCredential;
                }
                
                
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }
    }
}
