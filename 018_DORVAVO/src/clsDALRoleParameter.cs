/*
 * Maps a role row onto a caller's stored-procedure command, putting the key in as @lngPK only when
 * updating. Nulls are replaced rather than sent as database nulls: an empty string for the name, 0
 * for the permissions value and false for the deletable flag.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	internal class clsDALRoleParameter
	{
		public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstRole.tblRoleRow vdrRole, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnMethodSucceeded = true;
			//Sets the parameters for the SqlCommand.
			try
			{
				//Update parameters, add @PK
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrRole.lngPKRole;
				}
				if (vdrRole.IsNull("strRole")) {
					// NVarChar is added without a size, so SqlClient takes the size from the
					// value. A missing role name is sent as a zero-length string, not as null.
					rcmd.Parameters.Add("@strRole", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strRole", SqlDbType.NVarChar).Value = vdrRole.strRole;
				}
				if (vdrRole.IsNull("lngenmInvoicingPermissions")) {
					rcmd.Parameters.Add("@lngenmInvoicingPermissions", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngenmInvoicingPermissions", SqlDbType.Int).Value = vdrRole.lngenmInvoicingPermissions;
				}
				if (vdrRole.IsNull("blnDeletable")) {
					rcmd.Parameters.Add("@blnDeletable", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnDeletable", SqlDbType.Bit).Value = vdrRole.blnDeletable;
				}

			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
	}

}
