using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Summary description for clsDALAutoEnrolHistoryParameter
    /// This class is used by Data Access Layer classes to pass in SQLParameter values.
    /// All Parameters are read from the given row. The Row is the in-Value and the command object is the out-value that this function sets
    /// The last parameter is the operation being performed
    /// If the operation is an Update then create a parameter for the PK and give it a value from the row
    /// If the value from the dataRow for the given parameter isNull (you cannot do a cast of a DBNull value) (Every row is checked with the isNull() function
    /// so a parameter is not given a "Cast invalid" exception when casting a DBNull value) then give it a value according to the default value of that column
    /// </summary>
    internal class clsDALAutoEnrolHistoryParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool isSuccessful = true;
            try
            {
                // Only Update sends the row's own key. Insert leaves it to the database.
                if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngPKAutoEnrolHistory;
                }
                // IsNull is checked before each typed property is read, because reading a typed
                // property on a null column throws.
                if(vdrAutoEnrolHistory.IsNull("lngFKEmployee") == true)
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngFKEmployee;
                }
                if(vdrAutoEnrolHistory.IsNull("lngFKpay") == true)
                {
                    rcmd.Parameters.Add("@lngFKpay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKpay", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngFKpay;
                }
                // Null dates get the shared default date rather than NULL. Every date column in
                // this method uses the same value.
                if(vdrAutoEnrolHistory.IsNull("dtmTypeDate") == true)
                {
                    rcmd.Parameters.Add("@dtmTypeDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmTypeDate", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmTypeDate;
                }
                if(vdrAutoEnrolHistory.IsNull("lngAutoEnrolType") == true)
                {
                    rcmd.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAutoEnrolType", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngAutoEnrolType;
                }
                if(vdrAutoEnrolHistory.IsNull("dtmCreated") == true)
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmCreated;
                }
                if(vdrAutoEnrolHistory.IsNull("dtmModified") == true)
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmModified;
                }
                // A null flag is sent as false, so the procedure cannot tell it apart from a
                // stored false.
                if(vdrAutoEnrolHistory.IsNull("blnSixteenthBDayLetters") == true)
                {
                    rcmd.Parameters.Add("@blnSixteenthBDayLetters", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSixteenthBDayLetters", SqlDbType.Bit).Value = vdrAutoEnrolHistory.blnSixteenthBDayLetters;
                }
                if(vdrAutoEnrolHistory.IsNull("dtmPertinentDate") == true)
                {
                    rcmd.Parameters.Add("@dtmPertinentDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPertinentDate", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmPertinentDate;
                }
                // Enumeration columns default to 0 when null, so 0 must be a value the procedure
                // accepts for each of them.
                if(vdrAutoEnrolHistory.IsNull("lngenmLetterStatus") == true)
                {
                    rcmd.Parameters.Add("@lngenmLetterStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmLetterStatus", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngenmLetterStatus;
                }
                if(vdrAutoEnrolHistory.IsNull("lngenmSubmissionMethod") == true)
                {
                    rcmd.Parameters.Add("@lngenmSubmissionMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmSubmissionMethod", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngenmSubmissionMethod;
                }
                if(vdrAutoEnrolHistory.IsNull("dtmSubmissionSent") == true)
                {
                    rcmd.Parameters.Add("@dtmSubmissionSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSubmissionSent", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmSubmissionSent;
                }
                if(vdrAutoEnrolHistory.IsNull("dtmLetterSent") == true)
                {
                    rcmd.Parameters.Add("@dtmLetterSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLetterSent", SqlDbType.DateTime).Value = vdrAutoEnrolHistory.dtmLetterSent;
                }
                if(vdrAutoEnrolHistory.IsNull("lngenmSubmissionStatus") == true)
                {
                    rcmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmSubmissionStatus", SqlDbType.Int).Value = vdrAutoEnrolHistory.lngenmSubmissionStatus;
                }
            }
            catch(SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch(Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
    }
}
