/*
 * Passes reads, deletes and writes of RTIDetails rows to clsDALRTIDetails and returns that layer's
 * bool. The class keeps no fields: each method makes a new DAL object, and the validating writers
 * also make a new clsRTIDetailsValidate. InsertRow and UpdateRow call the DAL only after
 * validation returns true, while SaveRow skips validation and picks update or insert from
 * lngPKRTIDetails. Overloads with a SqlConnection and SqlTransaction run the write on the caller's
 * transaction, which nothing here commits or rolls back.
 */
using System;
using System.Collections.Generic;
using static DORVAVO.Datasets.Standard.dstRTIDetails;
using DORVAVO;
using System.Data.SqlClient;


namespace BRASAVEL
{
    public class clsRTIDetails
    {
        
        
        /// <summary>
        /// Fetches one row by key via SelectRow. The result table goes by ref so the DAL can
        /// replace it, and any exception is rethrown unchanged in type to the caller.
        /// </summary>
        public bool GetRTIDetailsRow (int vintPK, ref tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool bOutput = true;
            clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();

            try
            {
                bOutput = myDALRTIDetails.SelectRow(vintPK, ref rdtRTIDetails);
            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }
            
            return bOutput;
        }
        
         /// <summary>
         /// Loads the rows chosen by SelectRows into rdtRTIDetails. No filter is passed from here.
         /// </summary>
         public bool GetRTIDetailsRows (ref tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool bOutput = true;
            clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();

            try
            {
                bOutput = myDALRTIDetails.SelectRows(ref rdtRTIDetails);
            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }
            
            return bOutput;
        }

        
        
        
        
        /// <summary>
        /// Removes the row with key vintPK with no validation beforehand. The meaning of the bool,
        /// for instance for a missing key, comes from DeleteRow.
        /// </summary>
        public bool DeleteRTIDetailsRow (int vintPK)
        {
            bool bOutput = true;
            clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();

            try
            {
                bOutput = myDALRTIDetails.DeleteRow(vintPK);
            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
        }


        /// <summary>
        /// Has no parameters, so the scope of DeleteRows is set entirely in the DAL. This method
        /// adds no guard before it.
        /// </summary>
        public bool DeleteRTIDetailsRows ()
        {
            bool bOutput = true;
            clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();

            try
            {
                bOutput = myDALRTIDetails.DeleteRows();
            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
        }




         /// <summary>
         /// The insert runs only if ValidateRTIDetails returns true, and only then does
         /// rintPKRowJustInserted receive a new key. On a false result the method returns false
         /// without touching the database through the DAL, and the messages in rlsBLLMessage tell
         /// the caller why.
         /// </summary>
         public bool InsertRow(tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();             
             clsRTIDetailsValidate myDALRTIDetailsVd = new clsRTIDetailsValidate();

            try
            {
                if (myDALRTIDetailsVd.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    bOutput = myDALRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted);
                }
                else
                {
                    bOutput = false;
                }

            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
         }

          /// <summary>
          /// Follows the validation-first order of the insert above, then runs the insert on the
          /// caller's rcnn and rtrn. Ending the transaction, including after a rejected row, stays
          /// with the caller.
          /// </summary>
          public bool InsertRow (tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
         {
             bool bOutput = true;
             clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();
             clsRTIDetailsValidate myDALRTIDetailsVd = new clsRTIDetailsValidate();

            try
            {
                if (myDALRTIDetailsVd.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    bOutput = myDALRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    bOutput = false;
                }

            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
         }
            

         /// <summary>
         /// Checks the row first, then gives it alone to UpdateRow. The row must therefore identify
         /// the record being changed.
         /// </summary>
         public bool UpdateRow(tblRTIDetailsRow vdrRTIDetails, ref List<clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();
             clsRTIDetailsValidate myDALRTIDetailsVd = new clsRTIDetailsValidate();

            try
            {
                if (myDALRTIDetailsVd.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    bOutput = myDALRTIDetails.UpdateRow(vdrRTIDetails);
                }
                else
                {
                    bOutput = false;
                }

            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
         }

             /// <summary>
             /// Runs the same checks, then performs the update inside rtrn. Connection and
             /// transaction are ref, so a DAL that assigns new ones changes the caller's variables
             /// too.
             /// </summary>
             public bool UpdateRow(tblRTIDetailsRow vdrRTIDetails, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
         {
             bool bOutput = true;
             clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();
             clsRTIDetailsValidate myDALRTIDetailsVd = new clsRTIDetailsValidate();

            try
            {
                if (myDALRTIDetailsVd.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    bOutput = myDALRTIDetails.UpdateRow(vdrRTIDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    bOutput = false;
                }

            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
         }


             /// <summary>
             /// Routes on lngPKRTIDetails without validating. For example, key 7 becomes an update
             /// and rintPKRowJustInserted keeps its old value, while key 0 or -1 becomes an insert
             /// that writes the new key there. The message list is not used.
             /// </summary>
             public bool SaveRow(tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
                     bool bOutput = true;
                     clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();
                    try             
                    {
                            if (vdrRTIDetails.lngPKRTIDetails > 0)
                            {
                                bOutput = myDALRTIDetails.UpdateRow(vdrRTIDetails);
                            }
                            else
                            {
                                bOutput = myDALRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted);
                            }
                    }        
                    catch (SqlException mySQLEx)
                    {
                        bOutput = false;
                        throw mySQLEx;
                    }
                    catch (Exception myEx)
                    {
                        bOutput = false;
                        throw myEx;
                    }

                    return bOutput;
        }

                    /// <summary>
                    /// Uses the same routing as the SaveRow above, but both branches use the
                    /// transaction-aware DAL calls on rcnn and rtrn.
                    /// </summary>
                    public bool SaveRow(tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
                     bool bOutput = true;
                     clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();
                    try             
                    {
                            if (vdrRTIDetails.lngPKRTIDetails > 0)
                            {
                                bOutput = myDALRTIDetails.UpdateRow(vdrRTIDetails, ref rcnn, ref rtrn);
                            }
                            else
                            {
                                bOutput = myDALRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                            }
                    }        
                    catch (SqlException mySQLEx)
                    {
                        bOutput = false;
                        throw mySQLEx;
                    }
                    catch (Exception myEx)
                    {
                        bOutput = false;
                        throw myEx;
                    }

                    return bOutput;
        }


        
        
        
          /* Code for each of the FKs in the table. */
        
        /* FK_tblRTIDetails_tblRTILog - Start */
        
         public bool GetRowsByFKRTILog(int vintFK, ref tblRTIDetailsDataTable rdtRTIDetails)
        {
            // Fills rdtRTIDetails with the rows that SelectByFKRTILog matches to the RTILog key
            // vintFK.
            bool bOutput = true;
            clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();

            try
            {
                bOutput = myDALRTIDetails.SelectByFKRTILog(vintFK, ref rdtRTIDetails);
            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }
            
            return bOutput;
        }

        
         /// <summary>
         /// Deletes by RTILog foreign key in a single DAL call with no validation. No connection or
         /// transaction is accepted, so the delete stands on its own.
         /// </summary>
         public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool bOutput = true;
            clsDALRTIDetails myDALRTIDetails = new clsDALRTIDetails();

            try
            {
                bOutput = myDALRTIDetails.DeleteByFKRTILog(vintFK);
            }
            catch (SqlException mySQLEx)
            {
                bOutput = false;
                throw mySQLEx;
            }
            catch (Exception myEx)
            {
                bOutput = false;
                throw myEx;
            }

            return bOutput;
        }

        /* FK_tblRTIDetails_tblRTILog - End */
        
    }
}
