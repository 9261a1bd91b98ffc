using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>clsDALCompanyBeneficaryCredentialParameter provides the database access layer (DALC) for tblCompanyBeneficaryCredential.</summary>
    internal class clsDALCompanyBeneficaryCredentialParameter
    {
        /// <summary>This method sets the parameters to enable populating a command object.</summary>
        /// <param name="rcmd">A SqlCommand object.</param>
        /// <param name="vdrCompanyBeneficaryCredential">A data row containing data to set in the command object.</param>
        /// <param name="venmSQLOperation">An enumeration value indicating the operation being performed.</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool SetParameter(ref SqlCommand rcmd, 
            DORVAVO.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            try
            {
                //Add parameters based on the passed in type of operation
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                   // The key parameter is added only for Update, so the insert procedure must not
                   // require @lngPK.
                   rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential;

                }//eof If

                //Add parameters
                if (vdrCompanyBeneficaryCredential.IsNull("lngFKCompany") == true)
                {
                   // Each null foreign key is sent as zero rather than DBNull. A foreign key
                   // constraint that has no row with key zero would then make the stored procedure
                   // fail.
                   rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngFKCompany;

                }//eof If

                //Add parameters
                if (vdrCompanyBeneficaryCredential.IsNull("lngFKBeneficiary") == true)
                {
                   rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngFKBeneficiary;

                }//eof If

                //Add parameters
                if (vdrCompanyBeneficaryCredential.IsNull("lngFKCredential") == true)
                {
                   rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngFKCredential;

                }//eof If

            }
            //Parameter testing
            catch (SqlException sqlExc) 
            {
                //Set boolean value
                blnSuccess = false;
                
                //Rethrow exception
                throw (sqlExc);

            }
            //General exception testing
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;
                
                //Rethrow exception
                throw (exc);

            }//eof Exception

            //Return
            return blnSuccess;
            
        }//eof 'setParameter' method

    }//eof Class

}//eof Namespace
