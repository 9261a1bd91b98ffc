/*
 * Fills a stored-procedure command with one named parameter for each field of a typed beneficiary
 * row, so an insert or update procedure receives every column. Each column is tested for DBNull,
 * and a null is replaced by a fixed default: 0 for integer columns, an empty string for text and
 * false for bit flags. Otherwise the row's typed value is passed unchanged. The operation kind
 * only decides whether the primary key is added. The caller sets the procedure name beforehand and
 * executes the command afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
    internal class clsDALBeneficiaryParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetValue = true;
            try
            {
                // @lngPK is added only for Update, taken from lngPKBeneficiary; with any other
                // kind the command carries no key parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrBeneficiary.lngPKBeneficiary;
                }
                // IsNull must come before the typed property, because reading a null column
                // through the typed row throws StrongTypingException.
                if (vdrBeneficiary.IsNull("lngFKBankAccount") == true)
                {
                    // A null bank-account key is sent as 0, not NULL, so the procedure cannot tell
                    // a missing key from a key value of 0.
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrBeneficiary.lngFKBankAccount;
                }
                if (vdrBeneficiary.IsNull("blnPensions") == true)
                {
                    // A null flag is sent as false, so null and false reach the database as the
                    // same value.
                    rcmd.Parameters.Add("@blnPensions", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensions", SqlDbType.Bit).Value = vdrBeneficiary.blnPensions;
                }
                if (vdrBeneficiary.IsNull("strBeneficiary") == true)
                {
                    // A null text column is sent as an empty string, and the same holds for every
                    // NVarChar parameter below.
                    rcmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = vdrBeneficiary.strBeneficiary;
                }
                if (vdrBeneficiary.IsNull("strAddress1") == true)
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress1;
                }
                if (vdrBeneficiary.IsNull("strAddress2") == true)
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress2;
                }
                if (vdrBeneficiary.IsNull("strAddress3") == true)
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress3;
                }
                if (vdrBeneficiary.IsNull("strAddress4") == true)
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress4;
                }
                if (vdrBeneficiary.IsNull("strPostcode") == true)
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrBeneficiary.strPostcode;
                }
                if (vdrBeneficiary.IsNull("strPhoneNumber") == true)
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = vdrBeneficiary.strPhoneNumber;
                }
                if (vdrBeneficiary.IsNull("strEmail") == true)
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = vdrBeneficiary.strEmail;
                }
                if (vdrBeneficiary.IsNull("blnDefaultRecord") == true)
                {
                    rcmd.Parameters.Add("@blnDefaultRecord", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDefaultRecord", SqlDbType.Bit).Value = vdrBeneficiary.blnDefaultRecord;
                }
                if (vdrBeneficiary.IsNull("strNOWScheme") == true)
                {
                    rcmd.Parameters.Add("@strNOWScheme", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWScheme", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWScheme;
                }
                if (vdrBeneficiary.IsNull("strNOWSchemeCategory") == true)
                {
                    rcmd.Parameters.Add("@strNOWSchemeCategory", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeCategory", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWSchemeCategory;
                }
                if (vdrBeneficiary.IsNull("strNOWPayPointCode") == true)
                {
                    rcmd.Parameters.Add("@strNOWPayPointCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWPayPointCode", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWPayPointCode;
                }
                if (vdrBeneficiary.IsNull("strNOWEmployerIdentifier") == true)
                {
                    rcmd.Parameters.Add("@strNOWEmployerIdentifier", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWEmployerIdentifier", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWEmployerIdentifier;
                }
                if (vdrBeneficiary.IsNull("strNOWSchemeIndicator") == true)
                {
                    rcmd.Parameters.Add("@strNOWSchemeIndicator", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeIndicator", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWSchemeIndicator;
                }
                if (vdrBeneficiary.IsNull("strNESTEmployerRef") == true)
                {
                    rcmd.Parameters.Add("@strNESTEmployerRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNESTEmployerRef", SqlDbType.NVarChar).Value = vdrBeneficiary.strNESTEmployerRef;
                }
                // The beneficiary-type key defaults to 0 when null, in the same way as
                // lngFKBankAccount.
                if (vdrBeneficiary.IsNull("lngFKBeneficiaryType") == true)
                {
                    rcmd.Parameters.Add("@lngFKBeneficiaryType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBeneficiaryType", SqlDbType.Int).Value = vdrBeneficiary.lngFKBeneficiaryType;
                }

                // lngWPKBeneficiary is sent as 0 when null.
                if (vdrBeneficiary.IsNull("lngWPKBeneficiary") == true)
                {
                    rcmd.Parameters.Add("@lngWPKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKBeneficiary", SqlDbType.Int).Value = vdrBeneficiary.lngWPKBeneficiary;
                }
                // lngenmPortalRowStatus is sent as a plain int, and null becomes 0.
                if (vdrBeneficiary.IsNull("lngenmPortalRowStatus") == true)
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrBeneficiary.lngenmPortalRowStatus;
                }

                // blnLocked is the last parameter. Because binding is by name, parameters added
                // here that the procedure does not declare lead to a SqlException when the command
                // is executed, not here.
                if (vdrBeneficiary.IsNull("blnLocked") == true)
                {
                    rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = vdrBeneficiary.blnLocked;
                }

            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            // Returns true whenever no exception occurred. An IsNull call on a column name absent
            // from the row's table throws ArgumentException, which is rethrown to the caller.
            return blnRetValue;
        }
    }
}
