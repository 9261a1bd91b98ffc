using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// Builds the stored-procedure parameters for CompanyActivity from a typed row. Only Update
	/// adds the primary key parameter.
	/// </summary>
	internal class clsDALCompanyActivityParameter {
		//The parameters that need to be passed to the CompanyActivity SP methods.

		//Contains the methods for the CompanyActivity table.
		//Methods Include - SetParameter
		
		//Returns the command object with all the parameters appropriate to the sql operation being performed through a
		//SP. The parameters are coming from the dataset passed in.
		public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, clsEnum.enmSQLOperation venmSQLOperation) {
			bool bolRoutineSucceeded = true;
			
			try
			{
				if(venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyActivity.lngPKCompanyActivity;
				}
				
                
				// A null company key is sent as 0, not DBNull. The procedure receives 0 and cannot
				// tell it apart from a row whose key is really 0. Reading the typed property
				// directly on a null column would throw StrongTypingException.
				if(vdrCompanyActivity.IsNull("lngFKCompany")){
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				}
				else {
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyActivity.lngFKCompany;
				}
								
				// A null activity key is likewise sent as 0.
				if(vdrCompanyActivity.IsNull("lngFKActivity")){
					rcmd.Parameters.Add("@lngFKActivity", SqlDbType.Int).Value = 0;
				}
				else {
					rcmd.Parameters.Add("@lngFKActivity", SqlDbType.Int).Value = vdrCompanyActivity.lngFKActivity;
				}
								
			}
			catch (SqlException er) {
				bolRoutineSucceeded = false;
				throw er;
			}
			catch (Exception er) {
				bolRoutineSucceeded = false;
				throw er;
			}

			return bolRoutineSucceeded;
		}
	}
}
