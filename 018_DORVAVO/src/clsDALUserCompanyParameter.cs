/*
 * Copies the fields of a UserCompany dataset row into a stored-procedure command's parameters, one
 * parameter per column. Each null column is sent as 0 for integers or false for bits, so the
 * procedure gets no DBNull from these columns and cannot tell a null from a stored 0 or false. The
 * key is added only for Update, so inserts and updates send different parameter lists. The command
 * is changed in place, and the caller attaches the connection and executes it.
 */
using System;
using clsEnum = DORVAVO.clsEnum;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	internal class clsDALUserCompanyParameter
	{
		/// <summary>
		/// Returns true whenever it finishes; both catch blocks rethrow, so it never returns false.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstUserCompany.tblUserCompanyRow vdrUserCompany, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool returnValue = true;

			try {
				// get the PK if it's for an update
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					// Read through the typed property with no IsNull test, so a null key throws
					// here instead of defaulting to 0 like the columns below.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUserCompany.lngPKUserCompany;
				}
				// IsNull takes the column name as a string, so a renamed column throws
				// ArgumentException at run time rather than failing to compile.
				if (vdrUserCompany.IsNull("lngFKUser")) {
					rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrUserCompany.lngFKUser;
				}


				if (vdrUserCompany.IsNull("lngFKCompany")) {
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrUserCompany.lngFKCompany;
				}


				if (vdrUserCompany.IsNull("blnEmployeeView")) {
					rcmd.Parameters.Add("@blnEmployeeView", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnEmployeeView", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeView;
				}


				if (vdrUserCompany.IsNull("blnEmployeeEdit")) {
					rcmd.Parameters.Add("@blnEmployeeEdit", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnEmployeeEdit", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeEdit;
				}


				if (vdrUserCompany.IsNull("blnEmployeeBackProcess")) {
					rcmd.Parameters.Add("@blnEmployeeBackProcess", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnEmployeeBackProcess", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeBackProcess;
				}


				if (vdrUserCompany.IsNull("blnEmployeeDelete")) {
					rcmd.Parameters.Add("@blnEmployeeDelete", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnEmployeeDelete", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeDelete;
				}


				if (vdrUserCompany.IsNull("blnCompanyView")) {
					rcmd.Parameters.Add("@blnCompanyView", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnCompanyView", SqlDbType.Bit).Value = vdrUserCompany.blnCompanyView;
				}


				if (vdrUserCompany.IsNull("blnCompanyEdit")) {
					rcmd.Parameters.Add("@blnCompanyEdit", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnCompanyEdit", SqlDbType.Bit).Value = vdrUserCompany.blnCompanyEdit;
				}


				if (vdrUserCompany.IsNull("lngRTIActionAfterPayslip")) {
					rcmd.Parameters.Add("@lngRTIActionAfterPayslip", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngRTIActionAfterPayslip", SqlDbType.Int).Value = vdrUserCompany.lngRTIActionAfterPayslip;
				}


				if (vdrUserCompany.IsNull("lngRTIActionAfterP32")) {
					rcmd.Parameters.Add("@lngRTIActionAfterP32", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngRTIActionAfterP32", SqlDbType.Int).Value = vdrUserCompany.lngRTIActionAfterP32;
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
