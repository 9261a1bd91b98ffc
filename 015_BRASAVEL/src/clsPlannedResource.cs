using System; 
using System.Collections.Generic; 
using System.Data.SqlClient; 
using System.Windows.Forms; 
using DORVAVO; 

 

namespace BRASAVEL 
{ 
    //---------------------------------------------------------------------------- 
    //    Class       :   clsPlannedResource 
    // 
    //    Description :   Business Logic Layer class for PlannedResource 
    // 
    //---------------------------------------------------------------------------- 
    public class clsPlannedResource 
    { 
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   GetPlannedResourceRow 
        // 
        //    Description :   Returns a single PlannedResource dataset row preserving data errors 
        // 
        //    Arguments   :   (input)     PK of row to get 
        //                                PlannedResource dataset populated with that row 
        //--------------------------------------------------------------------------------------------- 
        public bool GetPlannedResourceRow(Int32 vintPK, ref DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource) 
        { 
            // Starts true and takes the DAL result; exceptions are rethrown, so false is only ever
            // seen from the DAL itself.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                //Use SelectRow to fetch all data errors as well as actual data 
                blnFound = objDALPlannedResource.SelectRow(vintPK, ref rdtPlannedResource); 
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
        //    Procedure   :   GetPlannedResourceRows 
        // 
        //    Description :   Returns all PlannedResource dataset rows preserving data errors 
        // 
        //    Arguments   :   (input)     PlannedResource dataset populated with all rows 
        //--------------------------------------------------------------------------------------------- 
        public bool GetPlannedResourceRows(ref DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource) 
        { 
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                //Use SelectRow to fetch all data errors as well as actual data 
                blnFound = objDALPlannedResource.SelectRows(ref rdtPlannedResource); 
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
        //    Procedure   :   DeletePlannedResourceRow 
        // 
        //    Description :   Delete a single row 
        // 
        // 
        //    Arguments   :   (input)     PK of row to get 
        //                                 
        //--------------------------------------------------------------------------------------------- 
        public bool DeletePlannedResourceRow(Int32 vintPK) 
        { 
            // Returns the DAL's result for the delete; whether deleting a missing key gives false
            // depends on DeleteRow.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                blnFound = objDALPlannedResource.DeleteRow(vintPK); 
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
        //    Procedure   :   DeletePlannedResourceRows 
        // 
        //    Description :   Delete all PlannedResource rows 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool DeletePlannedResourceRows() 
        { 
            // Deletes every PlannedResource row with no filter and no validation, so callers must
            // be sure the whole table is meant.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                blnFound = objDALPlannedResource.DeleteRows(); 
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
        //    Description : Insert PlannedResource row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PlannedResource row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage) 
        { 
            // Validation runs first; rows that fail are never sent to the database and their
            // reasons are appended to rlsBLLMessage.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
            clsPlannedResourceValidate objBLLPlannedResourceValidate = new clsPlannedResourceValidate(); 
     
            try 
            { 
                //Validate ready for insert 
                if (objBLLPlannedResourceValidate.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage)) 
                { 
                    // On success the new key is written to rintPKRowJustInserted; on validation
                    // failure that value is left as the caller passed it.
                    blnFound = objDALPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted); 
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
        //    Description : Insert PlannedResource row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PlannedResource row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : InsertRow 
            // 
            //    Description : Insert PlannedResource row preserving data errors 
            // 
            // 
            //    Arguments   : (input)     PlannedResource row to update 
            //                 (input)     connection to use 
            //                 (input)     transaction to use 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true;
            // Same as the plain InsertRow, except the insert joins the caller's connection and
            // transaction, so committing or rolling back is the caller's job.
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate objBLLPlannedResourceValidate = new clsPlannedResourceValidate();

            try
            {
                //Validate ready for insert
                if (objBLLPlannedResourceValidate.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    // The caller's connection must already be open and rtrn must belong to it for
                    // the insert to join the transaction.
                    blnFound = objDALPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        //    Description : Update PlannedResource row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PlannedResource row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage) 
        { 
            // Validates before updating; a failed validation returns false and leaves the stored
            // row unchanged.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
            clsPlannedResourceValidate objBLLPlannedResourceValidate = new clsPlannedResourceValidate(); 
     
            try 
            { 
                //Validate ready for Update 
                if (objBLLPlannedResourceValidate.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage)) 
                { 
                    blnFound = objDALPlannedResource.UpdateRow(vdrPlannedResource); 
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
        //    Description : Update PlannedResource row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PlannedResource row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : UpdateRow 
            // 
            //    Description : Update PlannedResource row preserving data errors 
            // 
            // 
            //    Arguments   : (input)     PlannedResource row to update 
            //                 (input)     connection to use 
            //                 (input)     transaction to use 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true;
            // Transactional form of UpdateRow; this method never commits or rolls back, the caller
            // owns rtrn.
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate objBLLPlannedResourceValidate = new clsPlannedResourceValidate();

            try
            {
                //Validate ready for update
                if (objBLLPlannedResourceValidate.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    blnFound = objDALPlannedResource.UpdateRow(vdrPlannedResource, ref rcnn, ref rtrn);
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
        //    Arguments   : (input)     PlannedResource row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage) 
        { 
            // Unlike InsertRow and UpdateRow, SaveRow skips validation and rlsBLLMessage is never
            // written, so invalid rows can reach the database through this path.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                // A positive key means the row already exists and is updated; zero or negative
                // means insert, and only then is rintPKRowJustInserted set.
                if (vdrPlannedResource.lngPKPlannedResource > 0) 
                { 
                    blnFound = objDALPlannedResource.UpdateRow(vdrPlannedResource); 
                } 
                else 
                { 
                    blnFound = objDALPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted); 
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
        //    Arguments   : (input)     PlannedResource row to update 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref Int32 rintPKRowJustInserted, ref List<BRASAVEL.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : SaveRow 
            // 
            //    Description : Calls InsertRow or UpdateRow, PK value determines which 
            // 
            // 
            //    Arguments   : (input)     PlannedResource row to save 
            //                 (input)     connection to use 
            //                 (input)     transaction to use 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true;
            // Transactional SaveRow: no validation, and commit or rollback stays with the owner of
            // rtrn.
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource();

            try
            {
                // Same key rule as the non-transactional SaveRow: above zero updates, otherwise
                // inserts inside rtrn.
                if (vdrPlannedResource.lngPKPlannedResource > 0)
                {
                    blnFound = objDALPlannedResource.UpdateRow(vdrPlannedResource, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFound = objDALPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        //    Procedure   :   GetRowsByFKUser 
        // 
        //    Description :   Returns rows in PlannedResource dataset preserving data errors based upon value passed for the FKUser fields 
        // 
        //    Arguments   :   (input)     PlannedResource data to use for comparison for the FKUser fields 
        //                                PlannedResource dataset populated with rows matching criteria 
        //--------------------------------------------------------------------------------------------- 
        public bool GetRowsByFKUser(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource) 
        { 
            // Fills the table with every PlannedResource row whose user foreign key equals vintFK.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                //Use SelectRow to fetch all data errors as well as actual data 
                blnFound = objDALPlannedResource.SelectByFKUser(vintFK, ref rdtPlannedResource); 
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
        //    Procedure   :   DeleteRowsByFKUser 
        // 
        //    Description :   Delete PlannedResource rows preserving data errors based upon value passed for the FKUser fields 
        // 
        //    Arguments   :   (input)     PlannedResource data to use for comparison for the FKUser fields 
        //                                 
        //--------------------------------------------------------------------------------------------- 
        public bool DeleteRowsByFKUser(Int32 vintFK) 
        { 
            // Removes all PlannedResource rows for the given user key in one call; no validation
            // runs first.
            Boolean blnFound = true; 
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource(); 
     
            try 
            { 
                blnFound = objDALPlannedResource.DeleteByFKUser(vintFK); 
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
