using System;


using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills the parameters for a pension sync submission to company link. Null foreign keys are
    /// sent as 0.
    /// </summary>
    internal class clsDALPensionSyncSubmissionCompanyLinkParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
                                          dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink,
                                          clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;

            try
            {
                // ref keyword used for the parameters - since the command variable here is not created within this SetParameter() method
                // where it does not get returned back to the calling method unless we use the ref method
                // CR reference is in a file called dstPensionSyncSubmissionCompanyLink.Designer.cs

                // if the operation is update we need to add a PK to the query - this section is never used for deletes as the deletes are in a differnet SP
                // for update only do we need this PK as a parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates send the key; the insert procedure must not require @lngPK.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLink;
                }

                // we don't want to save a null value foreign key as part of the CRUD modifier for forms - for all foreign keys we want to add a parameter "unknown"/0 value if its null
                // this means we always have something in the FK contraint field 
                if (vdrPensionSyncSubmissionCompanyLink.IsNull("lngFKCompany"))
                {
                    // A 0 is sent in place of null, which relies on a key 0 row existing wherever
                    // the foreign key is enforced.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPensionSyncSubmissionCompanyLink.lngFKCompany;
                }

                if (vdrPensionSyncSubmissionCompanyLink.IsNull("lngFKPensionSyncTransaction"))
                {
                    rcmd.Parameters.Add("@lngFKPensionSyncTransaction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionSyncTransaction", SqlDbType.Int).Value = vdrPensionSyncSubmissionCompanyLink.lngFKPensionSyncTransaction;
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
