/*
 * Validation entry point for a dstAutoEnrolHistory row that takes the shared rlsBLLMessage list by
 * ref, matching the other validators' signature; as written it runs no checks, adds no messages
 * and returns true.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using System.Collections.Generic;


namespace OBROTOR 
{
    public class clsAutoEnrolHistoryValidate 
    {
        public bool ValidateAutoEnrolHistory(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnSuccess = true;

            try {
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }
            return blnSuccess;
        }
    }
}
