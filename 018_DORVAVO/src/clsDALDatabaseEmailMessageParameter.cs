using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
	/// <summary>
	/// Abstraction of the Data Table tblDatabaseEmailMessage
	/// </summary>
	class clsDALDatabaseEmailMessageParameter
	{
		#region Methods
			/// <summary>
			/// Build a sql parameter collection object with all parameters set ready for, the database procedures must also be updated
			/// </summary>
			/// <param name="rcmd">SQL Command Object that will use the parameter collection</param>
			/// <param name="vdrDatabaseEmailMessage">The data row instance containing the data to use for the paramter values</param>
			/// <param name="venmSQLOperation">Determines which paramaters are completed i.e update or insert</param>
			/// <returns>Boolean, true parameter objects have been set</returns>
			public bool SetParameter(ref SqlCommand rcmd, dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, clsEnum.enmSQLOperation venmSQLOperation)
			{
					// Only ever returned as true, because both catch blocks rethrow.
					bool blnRetVal = true;

					try
					{
							if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
							{
									// @lngPK is added only for updates; insert procedures must not
									// expect it.
									rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrDatabaseEmailMessage.lngPKDatabaseEmailMessage;
							}
							// A null foreign key or enum column is sent as 0, not DBNull, so the
							// procedure must treat 0 as having no value.
							if(vdrDatabaseEmailMessage.IsNull("lngFKEmailMessage") == true )
							{
									rcmd.Parameters.Add("@lngFKEmailMessage", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngFKEmailMessage", System.Data.SqlDbType.Int).Value = vdrDatabaseEmailMessage.lngFKEmailMessage;
							}
							if(vdrDatabaseEmailMessage.IsNull("lngenmRecipient") == true )
							{
									rcmd.Parameters.Add("@lngenmRecipient", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngenmRecipient", System.Data.SqlDbType.Int).Value = vdrDatabaseEmailMessage.lngenmRecipient;
							}
							if(vdrDatabaseEmailMessage.IsNull("lngenmFeatureAction") == true )
							{
									rcmd.Parameters.Add("@lngenmFeatureAction", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngenmFeatureAction", System.Data.SqlDbType.Int).Value = vdrDatabaseEmailMessage.lngenmFeatureAction;
							}
					}
					catch(SqlException e)
					{
							// The exception is rethrown unchanged after this, so the false value
							// is never seen.
							blnRetVal = false;
							throw;
					}
					catch(Exception e)
					{
							blnRetVal = false;
							throw;
					}

					return blnRetVal;
			}
		#endregion
  }
}
