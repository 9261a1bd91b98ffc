using System; 
using System.Collections.Generic; 
using System.Data.SqlClient; 
using System.Windows.Forms; 
using DORVAVO; 

 

namespace BRASAVEL 
{ 
    //---------------------------------------------------------------------------- 
    //    Class       :   clsPayASPP 
    // 
    //    Description :   Business Logic Layer class for PayASPP 
    // 
    //---------------------------------------------------------------------------- 
    public class clsPayASPP 
    { 
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   GetPayASPPRow 
        // 
        //    Description :   Returns a single PayASPP dataset row preserving data errors 
        // 
        //    Arguments   :   (input)     PK of row to get 
        //                                PayASPP dataset populated with that row 
        //--------------------------------------------------------------------------------------------- 
        public bool GetPayASPPRow(Int32 vintPK, ref DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPDataTable rdtPayASPP) 
        { 
            // Starts true and takes the DAL result; any exception is rethrown, so false comes only
            // from SelectRow.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                //Use SelectRow to fetch all data errors as well as actual data 
                blnFound = objDALPayASPP.SelectRow(vintPK, ref rdtPayASPP); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }

        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   GetPayASPPRows 
        // 
        //    Description :   Returns all PayASPP dataset rows preserving data errors 
        // 
        //    Arguments   :   (input)     PayASPP dataset populated with all rows 
        //--------------------------------------------------------------------------------------------- 
        public bool GetPayASPPRows(ref DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPDataTable rdtPayASPP) 
        { 
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                //Use SelectRow to fetch all data errors as well as actual data 
                blnFound = objDALPayASPP.SelectRows(ref rdtPayASPP); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }

        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   DeletePayASPPRow 
        // 
        //    Description :   Delete a single row 
        // 
        // 
        //    Arguments   :   (input)     PK of row to get 
        //                                 
        //--------------------------------------------------------------------------------------------- 
        public bool DeletePayASPPRow(Int32 vintPK) 
        { 
            // Returns the DAL's delete result for the given key.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                blnFound = objDALPayASPP.DeleteRow(vintPK); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }

        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   DeletePayASPPRows 
        // 
        //    Description :   Delete all PayASPP rows 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool DeletePayASPPRows() 
        { 
            // Deletes every PayASPP row with no filter, so it must only be called when the whole
            // table is to be cleared.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                blnFound = objDALPayASPP.DeleteRows(); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }

        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : InsertRow 
        // 
        //    Description : Insert PayASPP row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PayASPP row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage) 
        { 
            // Validation must pass before the insert; failures add messages to rlsBLLMessage and
            // return false without touching the database.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
            clsPayASPPValidate objBLLPayASPPValidate = new clsPayASPPValidate(); 
     
            try 
            { 
                //Validate ready for insert 
                if (objBLLPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage)) 
                { 
                    // On success the new key is handed back through rintPKRowJustInserted.
                    blnFound = objDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted); 
                } 
                else 
                { 
                    blnFound = false; 
                } 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : InsertRow 
        // 
        //    Description : Insert PayASPP row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PayASPP row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : InsertRow 
            // 
            //    Description : Insert PayASPP row preserving data errors 
            // 
            // 
            //    Arguments   : (input)     PayASPP row to update 
            //                 (input)     connection to use 
            //                 (input)     transaction to use 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true;
            // Same rules as the plain InsertRow, but the insert runs on the caller's open
            // connection inside rtrn, and this method neither commits nor rolls back.
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP();
            clsPayASPPValidate objBLLPayASPPValidate = new clsPayASPPValidate();

            try
            {
                //Validate ready for insert
                if (objBLLPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    blnFound = objDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFound = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                blnFound = false;
                throw (SQLExcep);
            }
            catch (Exception Excep)
            {
                blnFound = false;
                throw (Excep);
            }

            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : UpdateRow 
        // 
        //    Description : Update PayASPP row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PayASPP row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage) 
        { 
            // Validates first; a failed validation returns false and the stored PayASPP row is
            // left as it was.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
            clsPayASPPValidate objBLLPayASPPValidate = new clsPayASPPValidate(); 
     
            try 
            { 
                //Validate ready for Update 
                if (objBLLPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage)) 
                { 
                    blnFound = objDALPayASPP.UpdateRow(vdrPayASPP); 
                } 
                else 
                { 
                    blnFound = false; 
                } 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : UpdateRow 
        // 
        //    Description : Update PayASPP row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PayASPP row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : UpdateRow 
            // 
            //    Description : Update PayASPP row preserving data errors 
            // 
            // 
            //    Arguments   : (input)     PayASPP row to update 
            //                 (input)     connection to use 
            //                 (input)     transaction to use 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true;
            // Transactional update on the caller's connection; commit and rollback belong to
            // whoever created rtrn.
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP();
            clsPayASPPValidate objBLLPayASPPValidate = new clsPayASPPValidate();

            try
            {
                //Validate ready for update
                if (objBLLPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    blnFound = objDALPayASPP.UpdateRow(vdrPayASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFound = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                blnFound = false;
                throw (SQLExcep);
            }
            catch (Exception Excep)
            {
                blnFound = false;
                throw (Excep);
            }

            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : SaveRow  
        // 
        //    Description : Calls InsertRow or UpdateRow, PK value determines which 
        // 
        // 
        //    Arguments   : (input)     PayASPP row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage) 
        { 
            // SaveRow does not validate and does not add to rlsBLLMessage, unlike InsertRow and
            // UpdateRow.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                // A key above zero selects update; zero or negative selects insert, and only an
                // insert sets rintPKRowJustInserted.
                if (vdrPayASPP.lngPKPayASPP > 0) 
                { 
                    blnFound = objDALPayASPP.UpdateRow(vdrPayASPP); 
                } 
                else 
                { 
                    blnFound = objDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted); 
                } 
     
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : SaveRow 
        // 
        //    Description : Calls InsertRow or UpdateRow, PK value determines which 
        // 
        // 
        //    Arguments   : (input)     PayASPP row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPRow vdrPayASPP, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : SaveRow 
            // 
            //    Description : Calls InsertRow or UpdateRow, PK value determines which 
            // 
            // 
            //    Arguments   : (input)     PayASPP row to save 
            //                 (input)     connection to use 
            //                 (input)     transaction to use 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true;
            // Transactional SaveRow: same key rule, no validation, and the transaction is never
            // finished here.
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP();

            try
            {
                if (vdrPayASPP.lngPKPayASPP > 0)
                {
                    blnFound = objDALPayASPP.UpdateRow(vdrPayASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFound = objDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                blnFound = false;
                throw (SQLExcep);
            }
            catch (Exception Excep)
            {
                blnFound = false;
                throw (Excep);
            }

            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   GetRowsByFKPay 
        // 
        //    Description :   Returns rows in PayASPP dataset preserving data errors based upon value passed for the FKPay fields 
        // 
        //    Arguments   :   (input)     PayASPP data to use for comparison for the FKPay fields 
        //                                PayASPP dataset populated with rows matching criteria 
        //--------------------------------------------------------------------------------------------- 
        public bool GetRowsByFKPay(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstPayASPP.tblPayASPPDataTable rdtPayASPP) 
        { 
            // Fills the table with the PayASPP rows whose pay foreign key equals vintFK.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                //Use SelectRow to fetch all data errors as well as actual data 
                blnFound = objDALPayASPP.SelectByFKPay(vintFK, ref rdtPayASPP); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   DeleteRowsByFKPay 
        // 
        //    Description :   Delete PayASPP rows preserving data errors based upon value passed for the FKPay fields 
        // 
        //    Arguments   :   (input)     PayASPP data to use for comparison for the FKPay fields 
        //                                 
        //--------------------------------------------------------------------------------------------- 
        public bool DeleteRowsByFKPay(Int32 vintFK) 
        { 
            // Removes every PayASPP row for the given pay key in one call; no validation runs
            // first.
            Boolean blnFound = true; 
            clsDALPayASPP objDALPayASPP = new clsDALPayASPP(); 
     
            try 
            { 
                blnFound = objDALPayASPP.DeleteByFKPay(vintFK); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }

    }
} 
