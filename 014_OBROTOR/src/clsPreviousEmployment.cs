/*
 * Forwards reads, deletes, inserts and updates of previous-employment rows to
 * clsDALPreviousEmployment and returns that layer's bool result. Every method builds its own DAL
 * object and the class has no fields, so calls share no state and can come in any order. InsertRow
 * and UpdateRow first pass the row to clsPreviousEmploymentValidate and reach the DAL only when it
 * returns true; SaveRow instead picks update or insert from the row's key without validating.
 * Overloads taking a SqlConnection and SqlTransaction hand both to the DAL so the write runs
 * inside the caller's transaction. Both catch blocks in every method rethrow, so any exception
 * reaches the caller.
 */
using System;
using System.Collections.Generic;
using static DORVAVO.Datasets.Standard.dstPreviousEmployment;
using DORVAVO;
using System.Data.SqlClient;


namespace BRASAVEL
{
    public class clsPreviousEmployment
    {

        
        
        /// <summary>
        /// Reads one row by primary key through SelectRow. The table is passed by ref, so the DAL
        /// can fill it or put a new table in its place, and the caller sees either one. The result
        /// is whatever SelectRow returns.
        /// </summary>
        public bool GetPreviousEmploymentRow (int vintPK, ref tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            // A failing DAL call is not turned into a false result here, because each catch block
            // rethrows. Callers must therefore handle both a false return and an exception.
            try
            {
                bOutput = myDALPreviousEmployment.SelectRow(vintPK, ref rdtPreviousEmployment);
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
        /// Works like the single-row read but takes no key. SelectRows alone decides which rows
        /// fill rdtPreviousEmployment, and its bool is passed straight back.
        /// </summary>
        public bool GetPreviousEmploymentRows(ref tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.SelectRows(ref rdtPreviousEmployment);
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
        /// Deletes by primary key with no validation and no check that the key exists. Whether a
        /// key that matches no row counts as success is decided by DeleteRow.
        /// </summary>
        public bool DeletePreviousEmploymentRow (int vintPK)
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.DeleteRow(vintPK);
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
        /// Takes no argument, so which rows DeleteRows removes is fixed inside the DAL. Nothing
        /// here limits or confirms the call.
        /// </summary>
        public bool DeletePreviousEmploymentRows ()
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.DeleteRows();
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
        /// Validation gates the insert: the DAL insert runs, and writes the new key into
        /// rintPKRowJustInserted, only when ValidatePreviousEmployment returns true. When it
        /// returns false, the DAL is not called and the method returns false. rintPKRowJustInserted
        /// then keeps the caller's value, and rlsBLLMessage holds whatever the validator left in
        /// it.
        /// </summary>
        public bool InsertRow(tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();
             clsPreviousEmploymentValidate myDALPreviousEmploymentVd = new clsPreviousEmploymentValidate();

            try
            {
                if (myDALPreviousEmploymentVd.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage))
                {
                    bOutput = myDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted);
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
          /// Uses the same validate-then-insert order, but passes the caller's connection and
          /// transaction to the DAL by ref. Nothing here commits or rolls back, so the caller must
          /// end the transaction after a false return or an exception. A validation failure never
          /// reaches the DAL.
          /// </summary>
          public bool InsertRow(tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
         {
             bool bOutput = true;
             clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();
             clsPreviousEmploymentValidate myDALPreviousEmploymentVd = new clsPreviousEmploymentValidate();

            try
            {
                if (myDALPreviousEmploymentVd.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage))
                {
                    bOutput = myDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
         /// Validates before updating. Only the row is handed to UpdateRow, so the row itself must
         /// carry the key of the record to change.
         /// </summary>
         public bool UpdateRow(tblPreviousEmploymentRow vdrPreviousEmployment, ref List<clsBLLMessage> rlsBLLMessage)
         {
             bool bOutput = true;
             clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();
             clsPreviousEmploymentValidate myDALPreviousEmploymentVd = new clsPreviousEmploymentValidate();

            try
            {
                if (myDALPreviousEmploymentVd.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage))
                {
                    bOutput = myDALPreviousEmployment.UpdateRow(vdrPreviousEmployment);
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
             /// The validator runs first without the connection, then the update runs on rcnn
             /// within rtrn. Because both are passed by ref, any new objects the DAL assigns to
             /// them replace the caller's variables.
             /// </summary>
             public bool UpdateRow(tblPreviousEmploymentRow vdrPreviousEmployment, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
         {
             bool bOutput = true;
             clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();
             clsPreviousEmploymentValidate myDALPreviousEmploymentVd = new clsPreviousEmploymentValidate();

            try
            {
                if (myDALPreviousEmploymentVd.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage))
                {
                    bOutput = myDALPreviousEmployment.UpdateRow(vdrPreviousEmployment, ref rcnn, ref rtrn);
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
        /// Chooses the write from the row's key without validating: a key greater than zero means
        /// update, anything else means insert. For example, key 42 goes to UpdateRow and leaves
        /// rintPKRowJustInserted unchanged, while key 0 or -3 goes to InsertRow, which sets it.
        /// rlsBLLMessage is never read or written here.
        /// </summary>
        public bool SaveRow(tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();
            try
            {
                if (vdrPreviousEmployment.lngPKPreviousEmployment > 0)
                {
                    bOutput = myDALPreviousEmployment.UpdateRow(vdrPreviousEmployment);
                }
                else
                {
                    bOutput = myDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted);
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
                    /// Applies the same key test as the SaveRow above, but sends the chosen update
                    /// or insert through the DAL overloads that join rtrn on rcnn. No validation or
                    /// commit happens here.
                    /// </summary>
                    public bool SaveRow(tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
                     bool bOutput = true;
                     clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();
                    try             
                    {
                            if (vdrPreviousEmployment.lngPKPreviousEmployment > 0)
                            {
                                bOutput = myDALPreviousEmployment.UpdateRow(vdrPreviousEmployment, ref rcnn, ref rtrn);
                            }
                            else
                            {
                                bOutput = myDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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


        /* FK_tblPreviousEmployment_tblPAYE1516Employee1 - Start */
        public bool GetRowsByFKEmployee(int vintFK, ref tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            // Reads the rows whose employee foreign key equals vintFK into rdtPreviousEmployment
            // through SelectByFKEmployee. A key that matches nothing is handled by the DAL, not
            // here.
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.SelectByFKEmployee(vintFK, ref rdtPreviousEmployment);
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
         /// Deletes the rows the DAL matches to employee key vintFK in one call, without
         /// validation. It takes no connection or transaction, so it cannot join a caller's
         /// transaction.
         /// </summary>
         public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.DeleteByFKEmployee(vintFK);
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

        /* FK_tblPreviousEmployment_tblPAYE1516Employee1 - End */


        /* FK_tblPreviousEmployment_tblTaxDistrict - Start */
        public bool GetRowsByFKTaxDistrict(int vintFK, ref tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            // Works like the employee lookup but filters on the tax district foreign key, through
            // SelectByFKTaxDistrict.
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.SelectByFKTaxDistrict(vintFK, ref rdtPreviousEmployment);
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
        /// Deletes by tax district key. A caller that needs the affected rows can read them first
        /// with GetRowsByFKTaxDistrict, since nothing is returned here except a bool.
        /// </summary>
        public bool DeleteRowsByFKTaxDistrict(int vintFK)
        {
            bool bOutput = true;
            clsDALPreviousEmployment myDALPreviousEmployment = new clsDALPreviousEmployment();

            try
            {
                bOutput = myDALPreviousEmployment.DeleteByFKTaxDistrict(vintFK);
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

        /* FK_tblPreviousEmployment_tblTaxDistrict - End */


    }
}
