/*
 * Checks a registration row against a shared message list. The try block holds no statements, so
 * the method returns true without reading the row or adding messages.
 */
using System;
using System.Data.SqlClient;
using System.Transactions;
using System.Collections.Generic;
using Microsoft.Win32;
using Microsoft.VisualBasic;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsFBIRegistrationValidate
    {
        public bool ValidateFBIRegistration(DORVAVO.Datasets.Standard.dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnIsValid = true;
            try
            {
            }
            catch (SqlException exdSQL)
            {
                blnIsValid = false;
                // Any exception is rethrown, so the caller gets no bool result in that case.
                throw exdSQL;
            }
            catch (Exception exdEx)
            {
                blnIsValid = false;
                throw exdEx;
            }
            return blnIsValid;
        }
    }
}
