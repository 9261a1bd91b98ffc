using System;
using System.Collections.Generic;
using System.Data.SqlClient;
// https://msdn.microsoft.com/en-us/library/system.data.sqlclient.sqlexception(v=vs.110).aspx


using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// ----------------------------------------------------------------------------------------------------------------------------------------
    /// <summary>
    /// This class is part of the second or business or logic tier of my multitiered/three layer database application.
    /// This class validates the fields on business rules for the table it is assigned to.
    /// </summary>
    /// ----------------------------------------------------------------------------------------------------------------------------------------
    public class clsCompanyWeekValidate
    {

        /// <summary>
        /// Nothing is checked yet. The method therefore returns true for every row and adds no
        /// messages, so a caller that branches on it always proceeds.
        /// </summary>
        public bool ValidateCompanyWeek(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {


            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
