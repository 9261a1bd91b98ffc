using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using System.Data.SqlClient;

namespace OBROTOR
{
    //--------------------------------------------------------------------------------
    //--------------------------------------------------------------------------------
    //Class for the following:
    //1) Performs error handling between the BLL and PL
    //2) Calls the appropriate methods in the DAL
    //3) Performs validation specific to this table
    //4) Performs any calculations and other rules specific to this table
    
    public class clsUserEmployeeValidate
    {
        //--------------------------------------------------------------------------------
        //--------------------------------------------------------------------------------
        //Method to Validate table(s) prior to person added / updated in the database.
        //Table record is passed in as a parameter.
        

        public bool ValidateUserEmployee(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The try block performs no checks yet, so this method always returns true and adds
            // nothing to rlsBLLMessage.
            bool blnSuccess = true;

            try
            {
         

            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }


    }
}
