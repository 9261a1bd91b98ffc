using System;


using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills the person procedure parameters from a typed row, replacing nulls with 0 for keys and
    /// an empty string for text so the procedure never receives DBNull.
    /// </summary>
    internal class clsDALPersonParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
                                          dstPerson.tblPersonRow vdrPerson,
                                          clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;

            try
            {
                // ref keyword used for the parameters - since the command variable here is not created within this SetParameter() method
                // where it does not get returned back to the calling method unless we use the ref method
                // CR reference is in a file called dstPerson.Designer.cs

                // if the operation is update we need to add a PK to the query - this section is never used for deletes as the deletes are in a differnet SP
                // for update only do we need this PK as a parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Reading the typed key property throws if the column is null, so an update
                    // row must carry its key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPerson.lngPKPerson;
                }

                // we don't want to save a null value foreign key as part of the CRUD modifier for forms - for all foreign keys we want to add a parameter "unknown"/0 value if its null
                // this means we always have something in the FK contraint field 
                if (vdrPerson.IsNull("lngFKCompany"))
                {
                    // A null foreign key becomes 0, so the referenced table needs a row with key 0
                    // or the constraint rejects the save.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPerson.lngFKCompany;
                }

                if (vdrPerson.IsNull("lngFKLUTitle"))
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = vdrPerson.lngFKLUTitle;
                }

                // for strings the values passed in as parameters must not be NULL if they are we want to pass them back as "" - user still has a chance to change this on the form
                if (vdrPerson.IsNull("strForenames"))
                {
                    // NVarChar added without a size takes its length from the value. An empty
                    // string is sent instead of DBNull, so a saved blank and a missing value
                    // cannot be told apart later.
                    rcmd.Parameters.Add("@strForenames", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForenames", SqlDbType.NVarChar).Value = vdrPerson.strForenames;
                }

                if (vdrPerson.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = vdrPerson.strSurname;
                }

                if (vdrPerson.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrPerson.strAddress1;
                }

                if (vdrPerson.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrPerson.strAddress2;
                }

                if (vdrPerson.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrPerson.strAddress3;
                }

                if (vdrPerson.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrPerson.strAddress4;
                }

                if (vdrPerson.IsNull("strPostCode"))
                {
                    rcmd.Parameters.Add("@strPostCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostCode", SqlDbType.NVarChar).Value = vdrPerson.strPostCode;
                }

                if (vdrPerson.IsNull("strCountry"))
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = vdrPerson.strCountry;
                }

                if (vdrPerson.IsNull("strTelephoneNumber"))
                {
                    rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = vdrPerson.strTelephoneNumber;
                }

                if (vdrPerson.IsNull("strMobileNumber"))
                {
                    rcmd.Parameters.Add("@strMobileNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strMobileNumber", SqlDbType.NVarChar).Value = vdrPerson.strMobileNumber;
                }

                if (vdrPerson.IsNull("strHomeEmailAddress"))
                {
                    rcmd.Parameters.Add("@strHomeEmailAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strHomeEmailAddress", SqlDbType.NVarChar).Value = vdrPerson.strHomeEmailAddress;
                }

                if (vdrPerson.IsNull("strWorkEmailAddress"))
                {
                    rcmd.Parameters.Add("@strWorkEmailAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWorkEmailAddress", SqlDbType.NVarChar).Value = vdrPerson.strWorkEmailAddress;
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
