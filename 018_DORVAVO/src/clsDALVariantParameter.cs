/*
 * Fills a stored-procedure command's parameters from Variant data, in two forms: one reads a typed
 * dataset row, the other a Variant object. Both add @lngPK only for Update and then add one
 * parameter per field in the same order. The command is changed in place, and the caller sets the
 * connection and runs it. The row form sends the company name, telephone and website fields as
 * VarChar, while the object form sends the same names as NVarChar.
 */
using System;
using clsEnum = DORVAVO.clsEnum;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists.Table;

namespace DORVAVO
{
	internal class clsDALVariantParameter
	{
		/// <summary>
		/// Row form: each column is tested with IsNull by name before its typed property is read,
		/// because reading a null column through a typed dataset property throws. Null integers
		/// become 0, bits false and strings an empty string, so the procedure gets no DBNull from
		/// these columns.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstVariant.tblVariantRow vdrVariant, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool returnValue = true;

			try {
				// get the PK if it's for an update
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					// The key is read with no IsNull test, so a row whose key is null throws here.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrVariant.lngPKVariant;
				}
				if (vdrVariant.IsNull("lngVariantType")) {
					rcmd.Parameters.Add("@lngVariantType", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngVariantType", SqlDbType.Int).Value = vdrVariant.lngVariantType;
				}


				if (vdrVariant.IsNull("strApplicationTitle")) {
					// A null title is sent as an empty string, as is every null string column
					// below, so the procedure cannot tell a null from an empty value.
					rcmd.Parameters.Add("@strApplicationTitle", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strApplicationTitle", SqlDbType.NVarChar).Value = vdrVariant.strApplicationTitle;
				}


				if (vdrVariant.IsNull("blnEnableVPLink")) {
					rcmd.Parameters.Add("@blnEnableVPLink", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnEnableVPLink", SqlDbType.Bit).Value = vdrVariant.blnEnableVPLink;
				}


				if (vdrVariant.IsNull("strVPFileLocation")) {
					rcmd.Parameters.Add("@strVPFileLocation", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strVPFileLocation", SqlDbType.NVarChar).Value = vdrVariant.strVPFileLocation;
				}


				if (vdrVariant.IsNull("blnVPImportLocked")) {
					rcmd.Parameters.Add("@blnVPImportLocked", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnVPImportLocked", SqlDbType.Bit).Value = vdrVariant.blnVPImportLocked;
				}


				if (vdrVariant.IsNull("blnBatchImportLocked")) {
					rcmd.Parameters.Add("@blnBatchImportLocked", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnBatchImportLocked", SqlDbType.Bit).Value = vdrVariant.blnBatchImportLocked;
				}


				if (vdrVariant.IsNull("strBatchLockedUser")) {
					rcmd.Parameters.Add("@strBatchLockedUser", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strBatchLockedUser", SqlDbType.NVarChar).Value = vdrVariant.strBatchLockedUser;
				}


				if (vdrVariant.IsNull("strBatchPath")) {
					rcmd.Parameters.Add("@strBatchPath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strBatchPath", SqlDbType.NVarChar).Value = vdrVariant.strBatchPath;
				}


				if (vdrVariant.IsNull("strImportFilePath")) {
					rcmd.Parameters.Add("@strImportFilePath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strImportFilePath", SqlDbType.NVarChar).Value = vdrVariant.strImportFilePath;
				}


				if (vdrVariant.IsNull("strPaySSFilePath")) {
					rcmd.Parameters.Add("@strPaySSFilePath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strPaySSFilePath", SqlDbType.NVarChar).Value = vdrVariant.strPaySSFilePath;
				}


				if (vdrVariant.IsNull("strCSVEmployeeImportPath")) {
					rcmd.Parameters.Add("@strCSVEmployeeImportPath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCSVEmployeeImportPath", SqlDbType.NVarChar).Value = vdrVariant.strCSVEmployeeImportPath;
				}


				if (vdrVariant.IsNull("strCSVCompanyExportPath")) {
					rcmd.Parameters.Add("@strCSVCompanyExportPath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCSVCompanyExportPath", SqlDbType.NVarChar).Value = vdrVariant.strCSVCompanyExportPath;
				}


				if (vdrVariant.IsNull("strCompanyName")) {
					// From here to the last field the parameter type is VarChar instead of the
					// NVarChar used for the path fields above.
					rcmd.Parameters.Add("@strCompanyName", SqlDbType.VarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCompanyName", SqlDbType.VarChar).Value = vdrVariant.strCompanyName;
				}


				if (vdrVariant.IsNull("strTelephoneNumber")) {
					rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.VarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.VarChar).Value = vdrVariant.strTelephoneNumber;
				}


				if (vdrVariant.IsNull("strRenewWebsite")) {
					rcmd.Parameters.Add("@strRenewWebsite", SqlDbType.VarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strRenewWebsite", SqlDbType.VarChar).Value = vdrVariant.strRenewWebsite;
				}


				if (vdrVariant.IsNull("strOrderformWebsite")) {
					rcmd.Parameters.Add("@strOrderformWebsite", SqlDbType.VarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strOrderformWebsite", SqlDbType.VarChar).Value = vdrVariant.strOrderformWebsite;
				}


				if (vdrVariant.IsNull("strBulletinWebsite")) {
					rcmd.Parameters.Add("@strBulletinWebsite", SqlDbType.VarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strBulletinWebsite", SqlDbType.VarChar).Value = vdrVariant.strBulletinWebsite;
				}
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}
			return returnValue;
		}

		/// <summary>
		/// Object-based overload. Only the value types and the title are passed straight through.
		/// The string fields that follow are each filled from their own field, and become an empty
		/// string when it is null.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, Variant vobjVariant, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool returnValue = true;

			try {
				// get the PK if it's for an update
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					// The object form has no IsNull step, so values are read straight from the
					// object's fields.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vobjVariant.lngPKVariant;
				}
				rcmd.Parameters.Add("@lngVariantType", SqlDbType.Int).Value = vobjVariant.lngVariantType;


				// Unlike the row form, the title gets no empty-string substitute, so a null title
				// reaches the parameter as null.
				rcmd.Parameters.Add("@strApplicationTitle", SqlDbType.NVarChar).Value = vobjVariant.strApplicationTitle;

				rcmd.Parameters.Add("@blnEnableVPLink", SqlDbType.Bit).Value = vobjVariant.blnEnableVPLink;


				// A null path is swapped for an empty string, matching what the row form sends for
				// a null column.
				if (vobjVariant.strVPFileLocation == null) {
					rcmd.Parameters.Add("@strVPFileLocation", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strVPFileLocation", SqlDbType.NVarChar).Value = vobjVariant.strVPFileLocation;
				}


				rcmd.Parameters.Add("@blnVPImportLocked", SqlDbType.Bit).Value = vobjVariant.blnVPImportLocked;

				rcmd.Parameters.Add("@blnBatchImportLocked", SqlDbType.Bit).Value = vobjVariant.blnBatchImportLocked;


				// This and each block after it reads the field matching the parameter's name for
				// its value.
				if (vobjVariant.strBatchLockedUser == null) {
					rcmd.Parameters.Add("@strBatchLockedUser", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strBatchLockedUser", SqlDbType.NVarChar).Value = vobjVariant.strBatchLockedUser;
				}


				if (vobjVariant.strBatchPath == null) {
					rcmd.Parameters.Add("@strBatchPath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strBatchPath", SqlDbType.NVarChar).Value = vobjVariant.strBatchPath;
				}


				if (vobjVariant.strImportFilePath == null) {
					rcmd.Parameters.Add("@strImportFilePath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strImportFilePath", SqlDbType.NVarChar).Value = vobjVariant.strImportFilePath;
				}


				if (vobjVariant.strPaySSFilePath == null) {
					rcmd.Parameters.Add("@strPaySSFilePath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strPaySSFilePath", SqlDbType.NVarChar).Value = vobjVariant.strPaySSFilePath;
				}


				if (vobjVariant.strCSVEmployeeImportPath == null) {
					rcmd.Parameters.Add("@strCSVEmployeeImportPath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCSVEmployeeImportPath", SqlDbType.NVarChar).Value = vobjVariant.strCSVEmployeeImportPath;
				}


				if (vobjVariant.strCSVCompanyExportPath == null) {
					rcmd.Parameters.Add("@strCSVCompanyExportPath", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCSVCompanyExportPath", SqlDbType.NVarChar).Value = vobjVariant.strCSVCompanyExportPath;
				}


				// Sent as NVarChar, whereas the row form sends this field and the four after it as
				// VarChar.
				if (vobjVariant.strCompanyName == null) {
					rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vobjVariant.strCompanyName;
				}


				if (vobjVariant.strTelephoneNumber == null) {
					rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = vobjVariant.strTelephoneNumber;
				}


				if (vobjVariant.strRenewWebsite == null) {
					rcmd.Parameters.Add("@strRenewWebsite", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strRenewWebsite", SqlDbType.NVarChar).Value = vobjVariant.strRenewWebsite;
				}


				if (vobjVariant.strOrderformWebsite == null) {
					rcmd.Parameters.Add("@strOrderformWebsite", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strOrderformWebsite", SqlDbType.NVarChar).Value = vobjVariant.strOrderformWebsite;
				}


				if (vobjVariant.strBulletinWebsite == null) {
					rcmd.Parameters.Add("@strBulletinWebsite", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strBulletinWebsite", SqlDbType.NVarChar).Value = vobjVariant.strBulletinWebsite;
				}
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}
			return returnValue;
		}
	}
}
