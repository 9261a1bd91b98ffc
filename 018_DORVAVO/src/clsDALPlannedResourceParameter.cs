using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// This is the DAL Parameter class for the PlannedResource class.
	/// </summary>
    internal class clsDALPlannedResourceParameter
	{
		/// <summary>
		/// This method sets up all the data columns for the specified row of data in tblPlannedResource
		/// </summary>
		/// <param name="rcmd">The SqlCommand that is to be executed.</param>
		/// <param name="vdrPlannedResource">The Regional Dataset PlannedResource (tblPlannedResource) row.</param>
		/// <param name="venmSQLOperation">The type of SQL Operation the SqlCommand is going to be used for.</param>
		public bool SetParameter(ref SqlCommand rcmd,
			dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
			clsEnum.enmSQLOperation venmSQLOperation)
		{
            // Fills the command's parameters from one row; any exception is rethrown to the
            // caller.
            bool lblnSuccess = true;
            try
			{
				//If we are udating
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					// The key is sent only for updates, because inserts have no key yet.
					rcmd.Parameters.Add("@lngPK",	    SqlDbType.Int).Value = vdrPlannedResource.lngPKPlannedResource;
				}
                
                // Null columns are replaced with fixed defaults, so the procedure never receives
                // DBNull for these fields.
                if (vdrPlannedResource.IsNull("dtmActivityDate"))
				{
					rcmd.Parameters.Add("@dtmActivityDate",	SqlDbType.DateTime).Value	= clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
				else
				{
					rcmd.Parameters.Add("@dtmActivityDate",	SqlDbType.DateTime).Value	= vdrPlannedResource.dtmActivityDate;
				}

                if (vdrPlannedResource.IsNull("lngenmAbsenceType"))
				{
					// A null absence type is sent as 0, so the procedure cannot tell it apart from
					// a real value of 0.
					rcmd.Parameters.Add("@lngenmAbsenceType",	SqlDbType.Int).Value	= 0;
                }
				else
				{
					rcmd.Parameters.Add("@lngenmAbsenceType",	SqlDbType.Int).Value	= vdrPlannedResource.lngenmAbsenceType;
				}

                if (vdrPlannedResource.IsNull("lngFKUser"))
                {
                    // A null user is sent as 0, not as DBNull, so 0 must not be a valid user key.
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrPlannedResource.lngFKUser;
                }
            }
			catch (SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}
	}
}
