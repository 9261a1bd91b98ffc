using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>clsDALCompanyPriceListParameter provides the database access layer (DALC) for tblCompanyPriceList.</summary>
    internal class clsDALCompanyPriceListParameter
    {
        /// <summary>This method sets the parameters to enable populating a command object.</summary>
        /// <param name="rcmd">A SqlCommand object.</param>
        /// <param name="vdrCompanyPriceList">A data row containing data to set in the command object.</param>
        /// <param name="venmSQLOperation">An enumeration value indicating the operation being performed.</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool SetParameter(ref SqlCommand rcmd, 
            DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, 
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
                   rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyPriceList.lngPKCompanyPriceList;

                }//eof If

                //Add parameters
                if (vdrCompanyPriceList.IsNull("lngFKCompany") == true)
                {
                   // Missing foreign keys are sent as zero, not as DBNull, so the table receives
                   // zero wherever the row held a null.
                   rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyPriceList.lngFKCompany;

                }//eof If

                //Add parameters
                if (vdrCompanyPriceList.IsNull("lngenmPriceListFrequency") == true)
                {
                   // A null frequency is sent as zero, so zero has to be a value the stored
                   // procedure accepts as a frequency.
                   rcmd.Parameters.Add("@lngenmPriceListFrequency", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngenmPriceListFrequency", SqlDbType.Int).Value = vdrCompanyPriceList.lngenmPriceListFrequency;

                }//eof If

                //Add parameters
                if (vdrCompanyPriceList.IsNull("lngFKPriceList") == true)
                {
                   rcmd.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = vdrCompanyPriceList.lngFKPriceList;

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
