using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>clsDALCompanyTwoWeekParameter provides the database access layer (DALC) for tblCompanyTwoWeek.</summary>
    internal class clsDALCompanyTwoWeekParameter
    {
        /// <summary>This method sets the parameters to enable populating a command object.</summary>
        /// <param name="rcmd">A SqlCommand object.</param>
        /// <param name="vdrCompanyTwoWeek">A data row containing data to set in the command object.</param>
        /// <param name="venmSQLOperation">An enumeration value indicating the operation being performed.</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool SetParameter(ref SqlCommand rcmd, 
            DORVAVO.Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, 
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            try
            {
                //Add parameters based on the passed in type of operation
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                   // The key parameter is added only for Update. For Insert the stored procedure
                   // must not expect @lngPK, because this code never supplies it.
                   rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyTwoWeek.lngPKCompanyTwoWeek;

                }//eof If

                //Add parameters
                if (vdrCompanyTwoWeek.IsNull("lngFKCompany") == true)
                {
                   // A null company key is sent as zero, not as DBNull, so the stored procedure
                   // stores zero instead of a null.
                   rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyTwoWeek.lngFKCompany;

                }//eof If

                //Add parameters
                if (vdrCompanyTwoWeek.IsNull("lngWeekNumber") == true)
                {
                   rcmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = 0;

                }
                else             
                {
                   rcmd.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = vdrCompanyTwoWeek.lngWeekNumber;

                }//eof If

                //Add parameters
                if (vdrCompanyTwoWeek.IsNull("dtmWeekStartDate") == true)
                {
                   // Null dates are replaced with clsDefaultColumnValues.dtm_DEFAULT_VALUE, so a
                   // missing date cannot be told apart from that value once saved. A
                   // SqlDbType.DateTime parameter accepts only dates from 1753 onward, so the
                   // default must stay inside that range.
                   rcmd.Parameters.Add("@dtmWeekStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else             
                {
                   rcmd.Parameters.Add("@dtmWeekStartDate", SqlDbType.DateTime).Value = vdrCompanyTwoWeek.dtmWeekStartDate;

                }//eof If

                //Add parameters
                if (vdrCompanyTwoWeek.IsNull("dtmWeekEndDate") == true)
                {
                   rcmd.Parameters.Add("@dtmWeekEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else             
                {
                   rcmd.Parameters.Add("@dtmWeekEndDate", SqlDbType.DateTime).Value = vdrCompanyTwoWeek.dtmWeekEndDate;

                }//eof If

                //Add parameters
                if (vdrCompanyTwoWeek.IsNull("dtmPayDate") == true)
                {
                   rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                }
                else             
                {
                   rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrCompanyTwoWeek.dtmPayDate;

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
