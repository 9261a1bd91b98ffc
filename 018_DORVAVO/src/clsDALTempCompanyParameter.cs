/*
 * Copies one tblTempCompany row onto a stored-procedure command as typed parameters, for an insert
 * or update run elsewhere. Every column is checked with IsNull before its typed property is read,
 * and a null is replaced rather than sent as a database null: an empty string for text fields, 0
 * for Int fields and clsDefaultColumnValues.dtm_DEFAULT_VALUE for dtmDateProcessed. The key
 * parameter is added only for updates.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
	internal class clsDALTempCompanyParameter
	{
		/// <summary>
		/// Appends one parameter per column to the caller's command, which must start without these
		/// names; a second call on the same command would add each name twice. It returns true
		/// whenever it returns, and an unknown column name in IsNull or any other error leaves as
		/// an exception.
		/// </summary>
		public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, DORVAVO.Datasets.Standard.dstTempCompany.tblTempCompanyRow vdrTempCompany, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation )
		{
			bool vboolRetCode = true;
			try
			{
				// Only Update adds @lngPK, taken from lngPKTempCompany; for Insert the stored
				// procedure receives no key.
				if (venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrTempCompany.lngPKTempCompany;
				}
				// Text nulls become "", so once written a missing client number and an empty one
				// are the same value in the database. No Size is set on the NVarChar parameters,
				// so SqlClient sizes each one from the value it is given.
				if (vdrTempCompany.IsNull("strClientNumber") == true)
				{
					rcmd.Parameters.Add("@strClientNumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strClientNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strClientNumber;
				}
				if (vdrTempCompany.IsNull("strCompanyName") == true)
				{
					rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strCompanyName;
				}
				if (vdrTempCompany.IsNull("strAddress1") == true)
				{
					rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strAddress1;
				}
				if (vdrTempCompany.IsNull("strAddress2") == true)
				{
					rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strAddress2;
				}
				if (vdrTempCompany.IsNull("strAddress3") == true)
				{
					rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strAddress3;
				}
				if (vdrTempCompany.IsNull("strAddress4") == true)
				{
					rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strAddress4;
				}
				if (vdrTempCompany.IsNull("strPostcode") == true)
				{
					rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strPostcode;
				}
				if (vdrTempCompany.IsNull("strCountry") == true)
				{
					rcmd.Parameters.Add("@strCountry", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCountry", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strCountry;
				}
				if (vdrTempCompany.IsNull("strPhoneNumber") == true)
				{
					rcmd.Parameters.Add("@strPhoneNumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPhoneNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strPhoneNumber;
				}
				if (vdrTempCompany.IsNull("strTaxRef") == true)
				{
					rcmd.Parameters.Add("@strTaxRef", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTaxRef", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strTaxRef;
				}
				if (vdrTempCompany.IsNull("strTaxDistrict") == true)
				{
					rcmd.Parameters.Add("@strTaxDistrict", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTaxDistrict", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strTaxDistrict;
				}
				if (vdrTempCompany.IsNull("strTaxDistrictName") == true)
				{
					rcmd.Parameters.Add("@strTaxDistrictName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTaxDistrictName", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strTaxDistrictName;
				}
				// lngNICMethod is one of the Int columns, with 0 standing in for null, as
				// lngStatusEnum does further down.
				if (vdrTempCompany.IsNull("lngNICMethod") == true)
				{
					rcmd.Parameters.Add("@lngNICMethod", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngNICMethod", System.Data.SqlDbType.Int).Value = vdrTempCompany.lngNICMethod;
				}
				// The bank fields and strBuildingSocietyRollNo all follow the NVarChar rule, so a
				// row without bank details sends a run of empty strings rather than nulls.
				if (vdrTempCompany.IsNull("strBankName") == true)
				{
					rcmd.Parameters.Add("@strBankName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankName", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strBankName;
				}
				if (vdrTempCompany.IsNull("strBankSortCode") == true)
				{
					rcmd.Parameters.Add("@strBankSortCode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankSortCode", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strBankSortCode;
				}
				if (vdrTempCompany.IsNull("strBankBranch") == true)
				{
					rcmd.Parameters.Add("@strBankBranch", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankBranch", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strBankBranch;
				}
				if (vdrTempCompany.IsNull("strBankAccountNo") == true)
				{
					rcmd.Parameters.Add("@strBankAccountNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankAccountNo", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strBankAccountNo;
				}
				if (vdrTempCompany.IsNull("strBankAccountName") == true)
				{
					rcmd.Parameters.Add("@strBankAccountName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankAccountName", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strBankAccountName;
				}
				if (vdrTempCompany.IsNull("strBuildingSocietyRollNo") == true)
				{
					rcmd.Parameters.Add("@strBuildingSocietyRollNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBuildingSocietyRollNo", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strBuildingSocietyRollNo;
				}
				if (vdrTempCompany.IsNull("strSection") == true)
				{
					rcmd.Parameters.Add("@strSection", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSection", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strSection;
				}
				// strUserDefinedLable1 is used as spelled. The IsNull string, the typed property
				// and the parameter name must each match their source, or IsNull throws for an
				// unknown column or the procedure rejects the parameter.
				if (vdrTempCompany.IsNull("strUserDefinedLable1") == true)
				{
					rcmd.Parameters.Add("@strUserDefinedLable1", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strUserDefinedLable1", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strUserDefinedLable1;
				}
				if (vdrTempCompany.IsNull("strECON") == true)
				{
					rcmd.Parameters.Add("@strECON", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strECON", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strECON;
				}
				// strECONSuffix alone goes as SqlDbType.Char rather than NVarChar, so its value is
				// sent as non-Unicode fixed-length text; the null fallback is still "".
				if (vdrTempCompany.IsNull("strECONSuffix") == true)
				{
					rcmd.Parameters.Add("@strECONSuffix", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strECONSuffix", System.Data.SqlDbType.Char).Value = vdrTempCompany.strECONSuffix;
				}
				if (vdrTempCompany.IsNull("strAccountsOfficeRef") == true)
				{
					rcmd.Parameters.Add("@strAccountsOfficeRef", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAccountsOfficeRef", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strAccountsOfficeRef;
				}
				if (vdrTempCompany.IsNull("strCoTaxUTR") == true)
				{
					rcmd.Parameters.Add("@strCoTaxUTR", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCoTaxUTR", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strCoTaxUTR;
				}
				if (vdrTempCompany.IsNull("lngStatusEnum") == true)
				{
					rcmd.Parameters.Add("@lngStatusEnum", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngStatusEnum", System.Data.SqlDbType.Int).Value = vdrTempCompany.lngStatusEnum;
				}
				// dtmDateProcessed is the only date here. A null takes the shared default date,
				// which later reads cannot tell apart from a real value equal to it.
				if (vdrTempCompany.IsNull("dtmDateProcessed") == true)
				{
					rcmd.Parameters.Add("@dtmDateProcessed", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDateProcessed", System.Data.SqlDbType.DateTime).Value = vdrTempCompany.dtmDateProcessed;
				}
				// strError is the only VarChar parameter, so unlike the NVarChar fields its text
				// is sent as non-Unicode.
				if (vdrTempCompany.IsNull("strError") == true)
				{
					rcmd.Parameters.Add("@strError", System.Data.SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strError", System.Data.SqlDbType.VarChar).Value = vdrTempCompany.strError;
				}
				// The last two parameters follow the same NVarChar rule and end the list. A column
				// added to the table needs its own IsNull block here and a matching procedure
				// parameter, because nothing in this method iterates the row's columns.
				if (vdrTempCompany.IsNull("strFBIUserID") == true)
				{
					rcmd.Parameters.Add("@strFBIUserID", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strFBIUserID", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strFBIUserID;
				}
				if (vdrTempCompany.IsNull("strFBIPassword") == true)
				{
					rcmd.Parameters.Add("@strFBIPassword", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strFBIPassword", System.Data.SqlDbType.NVarChar).Value = vdrTempCompany.strFBIPassword;
				}
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
	}
}
