/*
 * Sends report-message reads, deletes, inserts and updates to clsDALReportMessage and returns that
 * layer's bool. No state is shared between calls, since every method creates its own DAL object
 * and, where it validates, its own clsReportMessageValidate. InsertRow and UpdateRow are blocked
 * by a false validation, while SaveRow writes directly, choosing by lngPKReportMessage. Overloads
 * with a connection and transaction let a caller group several writes in one transaction that it
 * ends itself.
 */
using System;
using System.Collections.Generic;
using static DORVAVO.Datasets.Standard.dstReportMessage;
using DORVAVO;
using System.Data.SqlClient;


namespace BRASAVEL
{
    public class clsReportMessage
    {
        
        
        /// <summary>
        /// Single-row read by key through SelectRow. The ref table may be filled or replaced by the
        /// DAL.
        /// </summary>
        public bool GetReportMessageRow (int vintPK, ref tblReportMessageDataTable rdtReportMessage)
        {
            bool bOutput = true;
            clsDALReportMessage myDALReportMessage = new clsDALReportMessage();

            try
            {
                bOutput = myDALReportMessage.SelectRow(vintPK, ref rdtReportMessage);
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
         /// Reads whatever rows SelectRows returns into rdtReportMessage, passing its bool back
         /// unchanged.
         /// </summary>
         public bool GetReportMessageRows (ref tblReportMessageDataTable rdtReportMessage)
        {
            bool bOutput = true;
            clsDALReportMessage myDALReportMessage = new clsDALReportMessage();

            try
            {
                bOutput = myDALReportMessage.SelectRows(ref rdtReportMessage);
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
        /// Deletes by key vintPK, with no validation and no existence check first.
        /// </summary>
        public bool DeleteReportMessageRow (int vintPK)
        {
            bool bOutput = true;
            clsDALReportMessage myDALReportMessage = new clsDALReportMessage();

            try
            {
                bOutput = myDALReportMessage.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no argument, so its reach is whatever the DAL defines.
        /// </summary>
        public bool DeleteReportMessageRows ()
        {
            bool bOutput = true;
            clsDALReportMessage myDALReportMessage = new clsDALReportMessage();

            try
            {
                bOutput = myDALReportMessage.DeleteRows();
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
         /// The validator must return true before the DAL insert runs and sets
         /// rintPKRowJustInserted. A false result returns false at once, with the reasons left in
         /// rlsBLLMessage.
         /// </summary>
         public bool InsertRow(tblReportMessageRow vdrReportMessage, ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             clsDALReportMessage myDALReportMessage = new clsDALReportMessage();             
             clsReportMessageValidate myDALReportMessageVd = new clsReportMessageValidate();

            try
            {
                if (myDALReportMessageVd.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    bOutput = myDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted);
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
          /// Validates, then inserts on the caller's connection and transaction. Commit or rollback
          /// is never done here, whatever the outcome.
          /// </summary>
          public bool InsertRow (tblReportMessageRow vdrReportMessage, ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
         {
             bool bOutput = true;
             clsDALReportMessage myDALReportMessage = new clsDALReportMessage();
             clsReportMessageValidate myDALReportMessageVd = new clsReportMessageValidate();

            try
            {
                if (myDALReportMessageVd.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    bOutput = myDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
         /// Validation gates the update, and the row passed on must carry the key of the record it
         /// changes.
         /// </summary>
         public bool UpdateRow(tblReportMessageRow vdrReportMessage, ref List<clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             clsDALReportMessage myDALReportMessage = new clsDALReportMessage();
             clsReportMessageValidate myDALReportMessageVd = new clsReportMessageValidate();

            try
            {
                if (myDALReportMessageVd.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    bOutput = myDALReportMessage.UpdateRow(vdrReportMessage);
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
             /// Validates, then runs the update within rtrn. Since rcnn and rtrn are ref, DAL
             /// reassignments reach the caller.
             /// </summary>
             public bool UpdateRow(tblReportMessageRow vdrReportMessage, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
         {
             bool bOutput = true;
             clsDALReportMessage myDALReportMessage = new clsDALReportMessage();
             clsReportMessageValidate myDALReportMessageVd = new clsReportMessageValidate();

            try
            {
                if (myDALReportMessageVd.ValidateReportMessage(vdrReportMessage, ref rlsBLLMessage))
                {
                    bOutput = myDALReportMessage.UpdateRow(vdrReportMessage, ref rcnn, ref rtrn);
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
             /// Saves without validating, choosing by key. For example, 1 is the smallest key that
             /// updates; 0 inserts and writes the new key into rintPKRowJustInserted. rlsBLLMessage
             /// stays untouched.
             /// </summary>
             public bool SaveRow(tblReportMessageRow vdrReportMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
                     bool bOutput = true;
                     clsDALReportMessage myDALReportMessage = new clsDALReportMessage();
                    try             
                    {
                            if (vdrReportMessage.lngPKReportMessage > 0)
                            {
                                bOutput = myDALReportMessage.UpdateRow(vdrReportMessage);
                            }
                            else
                            {
                                bOutput = myDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted);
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
                    /// Uses the same key test as the SaveRow above, but both branches call the DAL
                    /// overloads that join the caller's transaction.
                    /// </summary>
                    public bool SaveRow(tblReportMessageRow vdrReportMessage, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
                     bool bOutput = true;
                     clsDALReportMessage myDALReportMessage = new clsDALReportMessage();
                    try             
                    {
                            if (vdrReportMessage.lngPKReportMessage > 0)
                            {
                                bOutput = myDALReportMessage.UpdateRow(vdrReportMessage, ref rcnn, ref rtrn);
                            }
                            else
                            {
                                bOutput = myDALReportMessage.InsertRow(vdrReportMessage, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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


        
        
        
    }
}
