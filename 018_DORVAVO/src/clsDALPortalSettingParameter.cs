/*
 * Copies one portal setting row into named parameters on a stored-procedure command that the
 * caller supplies, so insert and update commands share one mapping. In Update mode the key goes in
 * first as @lngPK. Every other column is always added, and a null column is sent as 0 rather than
 * as a database null.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	internal class clsDALPortalSettingParameter
	{
		/// <summary>
		/// The method adds parameters to rcmd without clearing it. SqlClient binds stored-procedure
		/// parameters by name, so the order of adding does not have to follow the procedure's own
		/// list.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnMethodSucceeded = true;
			//Sets the parameters for the SqlCommand.
			try
			{
				//Update parameters, add @PK
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPortalSetting.lngPKPortalSetting;
				}
				// IsNull is tested before the typed property is read because a typed row's getter
				// throws on a null column. For example, a row with no contact sends
				// @lngFKAEContact = 0.
				if (vdrPortalSetting.IsNull("lngFKAEContact")) {
					rcmd.Parameters.Add("@lngFKAEContact", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngFKAEContact", SqlDbType.Int).Value = vdrPortalSetting.lngFKAEContact;
				}
				if (vdrPortalSetting.IsNull("lngFKCredential")) {
					rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrPortalSetting.lngFKCredential;
				}
				if (vdrPortalSetting.IsNull("lngenmPortalSettingType")) {
					rcmd.Parameters.Add("@lngenmPortalSettingType", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngenmPortalSettingType", SqlDbType.Int).Value = vdrPortalSetting.lngenmPortalSettingType;
				}
				if (vdrPortalSetting.IsNull("lngenmPortalSettingStatus")) {
					rcmd.Parameters.Add("@lngenmPortalSettingStatus", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngenmPortalSettingStatus", SqlDbType.Int).Value = vdrPortalSetting.lngenmPortalSettingStatus;
				}

			}
			catch (SqlException objSQLException)
			{
				// Both catch blocks rethrow, so any error reaches the caller as an exception
				// instead of a false return.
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
