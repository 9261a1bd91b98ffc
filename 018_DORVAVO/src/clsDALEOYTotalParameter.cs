///<summary>
///This is the data parameter (SQL) class for
///    the eoytotal table
///
///</summary>

using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so one instance can fill any number of commands. Its only job is to copy
    /// one row of the EOY total dataset table into named SqlClient parameters. It never opens a
    /// connection or runs SQL. The caller supplies a command whose text or procedure uses these
    /// parameter names and runs it after SetParameter returns. Most integer columns go out as Int,
    /// but lngWPKEOYTotal goes out as BigInt, so a wider column on the server must match that type.
    /// </summary>
    internal class clsDALEOYTotalParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // *** enmSQLOperation
            // Insert    'perform an SQL insert
            // Update    'perform an SQL update
            // Delete    'perform an SQL delete

            bool SetParameterRet = true;

            // Every Add runs inside this try, and both handlers below rethrow. An exception from
            // any Add, or from reading a row value, stops the remaining parameters from being
            // added. Parameters added before the failure stay in rcmd, so a caller that catches
            // the exception and reuses the command must clear them itself. The method touches only
            // rcmd and reads vdrEOYTotal, and it never changes the row.
            try
            {
                // Only Update sends @lngPK, taken from lngPKEOYTotal with no IsNull check, so the
                // row must already hold its key before an update. For Insert, Delete or any other
                // enum value, only the column parameters below are added. That means a delete
                // command receives the full column set but no @lngPK. SqlClient matches parameters
                // by name, so placing @lngPK first in the collection has no effect on how the
                // command text binds it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    //lngPKEOYTotal
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEOYTotal.lngPKEOYTotal;
                }
                //lngFKCompany
                if (vdrEOYTotal.IsNull("lngFKCompany"))
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrEOYTotal.lngFKCompany;
                //lngMonthNumber
                if (vdrEOYTotal.IsNull("lngMonthNumber"))
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = vdrEOYTotal.lngMonthNumber;
                //dblTaxFunding
                if (vdrEOYTotal.IsNull("dblTaxFunding"))
                    rcmd.Parameters.Add("@dblTaxFunding", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblTaxFunding", SqlDbType.Float).Value = vdrEOYTotal.dblTaxFunding;
                //dblSAPSMPSPPSSPFunding
                if (vdrEOYTotal.IsNull("dblSAPSMPSPPSSPFunding"))
                    rcmd.Parameters.Add("@dblSAPSMPSPPSSPFunding", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSAPSMPSPPSSPFunding", SqlDbType.Float).Value = vdrEOYTotal.dblSAPSMPSPPSSPFunding;
                //dblTaxCreditFunding
                if (vdrEOYTotal.IsNull("dblTaxCreditFunding"))
                    rcmd.Parameters.Add("@dblTaxCreditFunding", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblTaxCreditFunding", SqlDbType.Float).Value = vdrEOYTotal.dblTaxCreditFunding;
                //dblIncentive
                if (vdrEOYTotal.IsNull("dblIncentive"))
                    rcmd.Parameters.Add("@dblIncentive", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblIncentive", SqlDbType.Float).Value = vdrEOYTotal.dblIncentive;
                //dblCISDeductions
                if (vdrEOYTotal.IsNull("dblCISDeductions"))
                    rcmd.Parameters.Add("@dblCISDeductions", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblCISDeductions", SqlDbType.Float).Value = vdrEOYTotal.dblCISDeductions;
                //dblSubContractorPayments
                if (vdrEOYTotal.IsNull("dblSubContractorPayments"))
                    rcmd.Parameters.Add("@dblSubContractorPayments", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSubContractorPayments", SqlDbType.Float).Value = vdrEOYTotal.dblSubContractorPayments;
                //dblIRPayments
                if (vdrEOYTotal.IsNull("dblIRPayments"))
                    rcmd.Parameters.Add("@dblIRPayments", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblIRPayments", SqlDbType.Float).Value = vdrEOYTotal.dblIRPayments;
                //dblSSPRecovery
                if (vdrEOYTotal.IsNull("dblSSPRecovery"))
                    rcmd.Parameters.Add("@dblSSPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSSPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblSSPRecovery;
                //dblSMPRecovery
                if (vdrEOYTotal.IsNull("dblSMPRecovery"))
                    rcmd.Parameters.Add("@dblSMPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSMPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblSMPRecovery;
                //dblSMPNIComp
                if (vdrEOYTotal.IsNull("dblSMPNIComp"))
                    rcmd.Parameters.Add("@dblSMPNIComp", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSMPNIComp", SqlDbType.Float).Value = vdrEOYTotal.dblSMPNIComp;
                //dblSPPRecovery
                if (vdrEOYTotal.IsNull("dblSPPRecovery"))
                    rcmd.Parameters.Add("@dblSPPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSPPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblSPPRecovery;
                //dblSPPNIComp
                if (vdrEOYTotal.IsNull("dblSPPNIComp"))
                    rcmd.Parameters.Add("@dblSPPNIComp", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSPPNIComp", SqlDbType.Float).Value = vdrEOYTotal.dblSPPNIComp;
                //dblSAPRecovery
                if (vdrEOYTotal.IsNull("dblSAPRecovery"))
                    rcmd.Parameters.Add("@dblSAPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSAPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblSAPRecovery;
                //dblSAPNIComp
                if (vdrEOYTotal.IsNull("dblSAPNIComp"))
                    rcmd.Parameters.Add("@dblSAPNIComp", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblSAPNIComp", SqlDbType.Float).Value = vdrEOYTotal.dblSAPNIComp;
                //dblCalculatedIRReturns
                if (vdrEOYTotal.IsNull("dblCalculatedIRReturns"))
                    rcmd.Parameters.Add("@dblCalculatedIRReturns", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblCalculatedIRReturns", SqlDbType.Float).Value = vdrEOYTotal.dblCalculatedIRReturns;
                //blnAlreadySentByBacs
                if (vdrEOYTotal.IsNull("blnAlreadySentByBacs"))
                    rcmd.Parameters.Add("@blnAlreadySentByBacs", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnAlreadySentByBacs", SqlDbType.Bit).Value = vdrEOYTotal.blnAlreadySentByBacs;                
                //strCISMRCorrelationID
                if (vdrEOYTotal.IsNull("strCISMRCorrelationID"))
                    rcmd.Parameters.Add("@strCISMRCorrelationID", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strCISMRCorrelationID", SqlDbType.NVarChar).Value = vdrEOYTotal.strCISMRCorrelationID;
                //strCISMRStatus
                if (vdrEOYTotal.IsNull("strCISMRStatus"))
                    rcmd.Parameters.Add("@strCISMRStatus", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strCISMRStatus", SqlDbType.NVarChar).Value = vdrEOYTotal.strCISMRStatus;
                //strCISMRError
                if (vdrEOYTotal.IsNull("strCISMRError"))
                    rcmd.Parameters.Add("@strCISMRError", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strCISMRError", SqlDbType.NVarChar).Value = vdrEOYTotal.strCISMRError;
                //dblOverpaymentWithheld
                if (vdrEOYTotal.IsNull("dblOverpaymentWithheld"))
                    rcmd.Parameters.Add("@dblOverpaymentWithheld", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblOverpaymentWithheld", SqlDbType.Float).Value = vdrEOYTotal.dblOverpaymentWithheld;
                //dblASPPRecovery
                if (vdrEOYTotal.IsNull("dblASPPRecovery"))
                    rcmd.Parameters.Add("@dblASPPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblASPPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblASPPRecovery;
                //dblASPPCompensation
                if (vdrEOYTotal.IsNull("dblASPPCompensation"))
                    rcmd.Parameters.Add("@dblASPPCompensation", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblASPPCompensation", SqlDbType.Float).Value = vdrEOYTotal.dblASPPCompensation;
                //dblOSPPRecovery
                if (vdrEOYTotal.IsNull("dblOSPPRecovery"))
                    rcmd.Parameters.Add("@dblOSPPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblOSPPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblOSPPRecovery;
                //dblOSPPCompensation
                if (vdrEOYTotal.IsNull("dblOSPPCompensation"))
                    rcmd.Parameters.Add("@dblOSPPCompensation", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblOSPPCompensation", SqlDbType.Float).Value = vdrEOYTotal.dblOSPPCompensation;
                //lngFKRTILog
                if (vdrEOYTotal.IsNull("lngFKRTILog"))
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrEOYTotal.lngFKRTILog;
                //strRTIError
                if(vdrEOYTotal.IsNull("strRTIError"))
                    rcmd.Parameters.Add("@strRTIError", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strRTIError", SqlDbType.NVarChar).Value = vdrEOYTotal.strRTIError;
                //dblNICHoliday
                if (vdrEOYTotal.IsNull("dblNICHoliday"))
                    rcmd.Parameters.Add("@dblNICHoliday", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblNICHoliday", SqlDbType.Float).Value = vdrEOYTotal.dblNICHoliday;
                //strNotes
                if (vdrEOYTotal.IsNull("strNotes"))
                    rcmd.Parameters.Add("@strNotes", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strNotes", SqlDbType.NVarChar).Value = vdrEOYTotal.strNotes;
                //strNotes2
                if (vdrEOYTotal.IsNull("strNotes2"))
                    rcmd.Parameters.Add("@strNotes2", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strNotes2", SqlDbType.NVarChar).Value = vdrEOYTotal.strNotes2;
                //blnP32ReportRun
                if (vdrEOYTotal.IsNull("blnP32ReportRun"))
                    rcmd.Parameters.Add("@blnP32ReportRun", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnP32ReportRun", SqlDbType.Bit).Value = vdrEOYTotal.blnP32ReportRun;
                //dblEmploymentAllowance
                if (vdrEOYTotal.IsNull("dblEmploymentAllowance"))
                    rcmd.Parameters.Add("@dblEmploymentAllowance", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblEmploymentAllowance", SqlDbType.Float).Value = vdrEOYTotal.dblEmploymentAllowance;
                //dblShPPRecovery
                if (vdrEOYTotal.IsNull("dblShPPRecovery"))
                    rcmd.Parameters.Add("@dblShPPRecovery", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblShPPRecovery", SqlDbType.Float).Value = vdrEOYTotal.dblShPPRecovery;
                //dblShPPCompensation
                if (vdrEOYTotal.IsNull("dblShPPCompensation"))
                    rcmd.Parameters.Add("@dblShPPCompensation", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblShPPCompensation", SqlDbType.Float).Value = vdrEOYTotal.dblShPPCompensation;
                //dblEmpAllowanceDue
                if (vdrEOYTotal.IsNull("dblEmpAllowanceDue"))
                    rcmd.Parameters.Add("@dblEmpAllowanceDue", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblEmpAllowanceDue", SqlDbType.Float).Value = vdrEOYTotal.dblEmpAllowanceDue;
                //lngWPKEOYTotal
                if (vdrEOYTotal.IsNull("lngWPKEOYTotal"))
                    rcmd.Parameters.Add("@lngWPKEOYTotal", SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWPKEOYTotal", SqlDbType.BigInt).Value = vdrEOYTotal.lngWPKEOYTotal;
                //lngenmPortalRowStatus
                if (vdrEOYTotal.IsNull("lngenmPortalRowStatus"))
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrEOYTotal.lngenmPortalRowStatus;
                //dblApprenticeLevyPaid
                if (vdrEOYTotal.IsNull("dblApprenticeLevyPaid"))
                    rcmd.Parameters.Add("@dblApprenticeLevyPaid", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblApprenticeLevyPaid", SqlDbType.Float).Value = vdrEOYTotal.dblApprenticeLevyPaid;
                //dblApprenticeLevyAllowanceYTD
                if (vdrEOYTotal.IsNull("dblApprenticeLevyAllowanceYTD"))
                    rcmd.Parameters.Add("@dblApprenticeLevyAllowanceYTD", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblApprenticeLevyAllowanceYTD", SqlDbType.Float).Value = vdrEOYTotal.dblApprenticeLevyAllowanceYTD;
                //dblApprenticeLevyCreditYTD
                if (vdrEOYTotal.IsNull("dblApprenticeLevyCreditYTD"))
                    rcmd.Parameters.Add("@dblApprenticeLevyCreditYTD", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblApprenticeLevyCreditYTD", SqlDbType.Float).Value = vdrEOYTotal.dblApprenticeLevyCreditYTD;
                //dblApprenticeLevyCredit
                if (vdrEOYTotal.IsNull("dblApprenticeLevyCredit"))
                    rcmd.Parameters.Add("@dblApprenticeLevyCredit", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblApprenticeLevyCredit", SqlDbType.Float).Value = vdrEOYTotal.dblApprenticeLevyCredit;
                //dblApprenticeLevyDue
                if (vdrEOYTotal.IsNull("dblApprenticeLevyDue"))
                    rcmd.Parameters.Add("@dblApprenticeLevyDue", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblApprenticeLevyDue", SqlDbType.Float).Value = vdrEOYTotal.dblApprenticeLevyDue;

            }
            catch (SqlException ex)
            {
                // Sets the result to failed before rethrowing. Because the throw follows at once,
                // the caller never receives this false value. It sees the SqlException instead.
                SetParameterRet = false;
                // Passes the same SqlException object on to the caller, so a failure while
                // building parameters is never swallowed here. Any parameters added before it
                // remain in the command's collection.
                throw ex;
            }
            catch (Exception ex)
            {
                // Catches any other exception and handles it exactly like the SqlException case.
                // One example is the ArgumentException that DataRow.IsNull raises when given a
                // column name the row's table does not contain, which happens if the dataset
                // schema and the names used here drift apart.
                SetParameterRet = false;
                // Rethrows that exception object unchanged. With both handlers rethrowing, the
                // method has no path that returns false.
                throw ex;
            }

            // Reached only when every Add succeeded, so the value returned here is always true.
            // Callers can treat a normal return as success and must catch exceptions to detect
            // failure.
            return SetParameterRet;
        }
    }
}
