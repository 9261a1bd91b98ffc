using System;


using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills the pay sick parameters. Null dates become clsDefaultColumnValues.dtm_DEFAULT_VALUE,
    /// null numbers become 0, null flags become false and null text becomes an empty string.
    /// </summary>
    internal class clsDALPaySickParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
                                          dstPaySick.tblPaySickRow vdrPaySick,
                                          clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;

            try
            {
                // ref keyword used for the parameters - since the command variable here is not created within this SetParameter() method
                // where it does not get returned back to the calling method unless we use the ref method
                // CR reference is in a file called dstPaySick.Designer.cs

                // if the operation is update we need to add a PK to the query - this section is never used for deletes as the deletes are in a differnet SP
                // for update only do we need this PK as a parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Update only; the key must be set on the row for updates.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaySick.lngPKPaySick;
                }

                // we don't want to save a null value foreign key as part of the CRUD modifier for forms - for all foreign keys we want to add a parameter "unknown"/0 value if its null
                // this means we always have something in the FK contraint field 
                if (vdrPaySick.IsNull("lngFKPay"))
                {
                    // Null pay link becomes 0, so the sick record is saved against key 0.
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPaySick.lngFKPay;
                }

                // for date fields that are null we pass the default date value instead
                if(vdrPaySick.IsNull("dtmSickStartDate")){
                    // The default date is sent as SqlDbType.DateTime, so it must fall in the 1753
                    // to 9999 range of that type or the call fails.
                    rcmd.Parameters.Add("@dtmSickStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSickStartDate", SqlDbType.DateTime).Value = vdrPaySick.dtmSickStartDate;
                }

                // An open-ended sickness with no end date is stored with the default date, so
                // queries must treat that value as "no end".
                if(vdrPaySick.IsNull("dtmSickEndDate")){
                    rcmd.Parameters.Add("@dtmSickEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSickEndDate", SqlDbType.DateTime).Value = vdrPaySick.dtmSickEndDate;
                }

                if(vdrPaySick.IsNull("lngSickHours")){
                    rcmd.Parameters.Add("@lngSickHours", SqlDbType.Int).Value = 0;                  
                }
                else
                {
                    rcmd.Parameters.Add("@lngSickHours", SqlDbType.Int).Value = vdrPaySick.lngSickHours;
                }

                if(vdrPaySick.IsNull("dtmStartPIW")){
                    // Both period of incapacity dates use the same default, so a start equal to
                    // the end does not prove a real zero-length period.
                    rcmd.Parameters.Add("@dtmStartPIW", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStartPIW", SqlDbType.DateTime).Value = vdrPaySick.dtmStartPIW;
                }

                if(vdrPaySick.IsNull("dtmEndPIW")){
                    rcmd.Parameters.Add("@dtmEndPIW", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEndPIW", SqlDbType.DateTime).Value = vdrPaySick.dtmEndPIW;
                }

                if(vdrPaySick.IsNull("dblSSPDue")){
                    rcmd.Parameters.Add("@dblSSPDue", SqlDbType.Float).Value = 0.00;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSPDue", SqlDbType.Float).Value = vdrPaySick.dblSSPDue;
                }

                // boolean - if this is null we give it a default value of false
                if(vdrPaySick.IsNull("blnSSPNotDue")){
                    // A null flag is saved as false, the same value as an explicit "SSP due"
                    // answer.
                    rcmd.Parameters.Add("@blnSSPNotDue", SqlDbType.Bit).Value = false;                  
                }
                else
                {
                    rcmd.Parameters.Add("@blnSSPNotDue", SqlDbType.Bit).Value = vdrPaySick.blnSSPNotDue;
                }

                if(vdrPaySick.IsNull("strSSPNotDueReason")){
                    rcmd.Parameters.Add("@strSSPNotDueReason", SqlDbType.NVarChar).Value = "";                  
                }
                else
                {
                    rcmd.Parameters.Add("@strSSPNotDueReason", SqlDbType.NVarChar).Value = vdrPaySick.strSSPNotDueReason;
                }

                if(vdrPaySick.IsNull("lngQualifyingDays")){
                    rcmd.Parameters.Add("@lngQualifyingDays", SqlDbType.Int).Value = 0;                  
                }
                else
                {
                    rcmd.Parameters.Add("@lngQualifyingDays", SqlDbType.Int).Value = vdrPaySick.lngQualifyingDays;
                }

                // Average earnings and week totals are sent as double, so sums built from them may
                // carry binary rounding.
                if(vdrPaySick.IsNull("dblAverageWeeklyEarnings")){
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = 0.00;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = vdrPaySick.dblAverageWeeklyEarnings;
                }

                if(vdrPaySick.IsNull("dblTotalNumberOfWeeks")){
                    rcmd.Parameters.Add("@dblTotalNumberOfWeeks", SqlDbType.Float).Value = 0.00;                  
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalNumberOfWeeks", SqlDbType.Float).Value = vdrPaySick.dblTotalNumberOfWeeks;
                }

                if(vdrPaySick.IsNull("lngWaitingDays")){
                    rcmd.Parameters.Add("@lngWaitingDays", SqlDbType.Int).Value = 0;                  
                }
                else
                {
                    rcmd.Parameters.Add("@lngWaitingDays", SqlDbType.Int).Value = vdrPaySick.lngWaitingDays;
                }

                if(vdrPaySick.IsNull("lngTotalWaitingDays")){
                    rcmd.Parameters.Add("@lngTotalWaitingDays", SqlDbType.Int).Value = 0;                  
                }
                else
                {
                    rcmd.Parameters.Add("@lngTotalWaitingDays", SqlDbType.Int).Value = vdrPaySick.lngTotalWaitingDays;
                }
                
                
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }
    }
}
