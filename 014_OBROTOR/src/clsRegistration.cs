/*
 * Business-layer wrapper around the Registration data-access class: each read, delete, insert,
 * update and save call builds a fresh clsDALRegistration and hands its result or exception
 * straight back to the caller. Insert and update run clsRegistrationValidate first and reach the
 * data layer only when validation passes, while SaveRow skips validation and picks insert or
 * update from the row's key alone. Overloads taking a SqlConnection and SqlTransaction pass them
 * through so the work can join a caller's transaction. IsSpecialistProduct loads every
 * registration row and tests the first row's strRegistrationPINGroup3 against a fixed set of
 * codes.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using Datasets = QUAVOLIX.Datasets;

namespace OBROTOR
{
    /// <summary>
    /// The class declares no fields, so instances hold no state and any instance gives the same
    /// results, which is why IsSpecialistProduct can create its own.
    /// </summary>
    public class clsRegistration
    {
        /// <summary>
        /// Returns specified Registration row inside of Registration typed Data table
        /// </summary>
        /// <param name="vintPK">lngPKRegistration value of Registration row to to return</param>
        /// <param name="rdtRegistration">Registration Data table to fill with returned row</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool GetRegistrationRow(int vintPK, ref Datasets.Standard.dstRegistration.tblRegistrationDataTable rdtRegistration)
        {
            bool blnReturn = true;
            // A new data-access object is created on every call, so nothing is cached or shared
            // between calls.
            clsDALRegistration objRegistration = new clsDALRegistration();

            try
            {
                // The DAL fills the caller's table through the ref parameter and its boolean
                // becomes this method's result; what happens when no row matches vintPK is decided
                // there.
                blnReturn = objRegistration.SelectRow(vintPK, ref rdtRegistration);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                // Both catch blocks rethrow, so the false assignment never reaches the caller: a
                // failure surfaces as an exception, and false comes back only when the DAL itself
                // returns false.
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Returns Registration table with all Registration rows typed in tblRegistration
        /// </summary>
        /// <param name="rdtRegistration">Registration Data table to fill with returned rows</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool GetRegistrationRows(ref Datasets.Standard.dstRegistration.tblRegistrationDataTable rdtRegistration)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();

            try
            {
                // IsSpecialistProduct relies on this call to load the full table before it
                // inspects the first row.
                blnReturn = objRegistration.SelectRows(ref rdtRegistration);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Delete row according to the specified primary key
        /// </summary>
        /// <param name="vintPK">PK of Registration row to delete</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool DeleteRegistrationRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();

            try
            {
                // The key is passed through unchanged; no check on zero or negative values is made
                // here.
                blnReturn = objRegistration.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Delete all rows and reseed Registration to 0
        /// </summary>
        /// <returns>True if succesful; False if fails</returns>
        public bool DeleteRegistrationRows()
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();

            try
            {
                // The method takes no argument, so nothing at this level limits which rows the DAL
                // removes.
                blnReturn = objRegistration.DeleteRows();
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Insert a Registration row according to the passed in Registration Data row
        /// </summary>
        /// <param name="vdrRegistration">Registration Data row of values to insert</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool InsertRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();
            clsRegistrationValidate objRegistrationValidate = new clsRegistrationValidate();

            try
            {
                //Validate Row
                if (objRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    blnReturn = objRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted);
                }
                else
                {
                    // A false result can mean either rejected validation or a DAL insert that
                    // returned false; the caller has to look at rlsBLLMessage to tell the two
                    // apart.
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }



        /// <summary>
        /// Same validate-then-insert path as the overload above, but the caller's connection and
        /// transaction are handed to the DAL; this method never opens, commits, rolls back or
        /// closes them, so that stays with the caller.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();
            clsRegistrationValidate objRegistrationValidate = new clsRegistrationValidate();

            try
            {
                //Validate Row
                if (objRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    // The insert runs on the caller's connection and transaction rather than on a
                    // connection of the DAL's own.
                    blnReturn = objRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Update a Registration row according to the passed in Registration Data row
        /// </summary>
        /// <param name="vdrRegistration">Registration Data row of values to insert</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool UpdateRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();
            clsRegistrationValidate objRegistrationValidate = new clsRegistrationValidate();

            try
            {
                // The row is validated before any update, exactly as for inserts, so an invalid
                // row never reaches the database through this method.
                if (objRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    blnReturn = objRegistration.UpdateRow(vdrRegistration);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transaction-aware update: validation is the same, and the connection and transaction are
        /// passed by ref for the DAL to use; their lifetime stays with the caller.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();
            clsRegistrationValidate objRegistrationValidate = new clsRegistrationValidate();

            try
            {
                if (objRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    blnReturn = objRegistration.UpdateRow(vdrRegistration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        /// <summary>
        /// Save the passed in row to the database
        /// </summary>
        /// <param name="vdrRegistration">Registration Data row to save</param>
        /// <returns>True if succesful; False if fails</returns>
        public bool SaveRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage )
        {
            // Unlike InsertRow and UpdateRow, SaveRow creates no validator, and rlsBLLMessage is
            // neither read nor written here, so a row saved this way is not validated at this
            // level.
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();

            try
            {
                // The key decides the operation: lngPKRegistration of 17 leads to UpdateRow, while
                // 0 or any negative value leads to InsertRow, with the new key passed back through
                // rintPKRowJustInserted.
                if (vdrRegistration.lngPKRegistration > 0)
                {
                    blnReturn = objRegistration.UpdateRow(vdrRegistration);
                }
                else
                {
                    blnReturn = objRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transaction-aware save with the same key rule as above (key above 0 updates, otherwise
        /// inserts), using the caller's connection and transaction for whichever DAL call is
        /// chosen.
        /// </summary>
        public bool SaveRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALRegistration objRegistration = new clsDALRegistration();

            try
            {
                // Only a strictly positive key counts as an existing row; 0 and negative keys fall
                // through to insert.
                if (vdrRegistration.lngPKRegistration > 0)
                {
                    blnReturn = objRegistration.UpdateRow(vdrRegistration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Determines whether the registration's PIN group marks the product as specialist
        /// </summary>
        /// <returns>True if specialist; False otherwise</returns>
        public bool IsSpecialistProduct()
        {
            // Starts as false so that every path that neither matches a code nor throws reports a
            // non-specialist product.
            bool blnReturn = false;

            // A second instance is created to load the data; since the class has no state this
            // behaves the same as calling GetRegistrationRows on this instance.
            clsRegistration objReg = new clsRegistration();
            Datasets.Standard.dstRegistration.tblRegistrationDataTable rdtRegistration = new Datasets.Standard.dstRegistration.tblRegistrationDataTable();

            try
            {
                // Every registration row is loaded with no filter, but only the first row is used
                // afterwards.
                if (objReg.GetRegistrationRows(ref rdtRegistration))
                {
                    // Only rdtRegistration[0] is examined, whatever the row count; the switch
                    // compares the whole string exactly, so a value with extra spaces or other
                    // characters does not match any case.
                    switch (rdtRegistration[0].strRegistrationPINGroup3)
                    {
                        // Thirty-six codes set true: eighteen beginning with 69 and, for each, the
                        // same last two digits beginning with 79, so "6925" and "7925" both match
                        // while "6926" does not.
                        case "6901":
                            blnReturn = true;
                            break;
                        case "6903":
                            blnReturn = true;
                            break;
                        case "6910":
                            blnReturn = true;
                            break;
                        case "6912":
                            blnReturn = true;
                            break;
                        case "6900":
                            blnReturn = true;
                            break;
                        case "6906":
                            blnReturn = true;
                            break;
                        case "6959":
                            blnReturn = true;
                            break;
                        case "6902":
                            blnReturn = true;
                            break;
                        case "6904":
                            blnReturn = true;
                            break;
                        case "6909":
                            blnReturn = true;
                            break;
                        case "6925":
                            blnReturn = true;
                            break;
                        case "6927":
                            blnReturn = true;
                            break;
                        case "6905":
                            blnReturn = true;
                            break;
                        case "6907":
                            blnReturn = true;
                            break;
                        case "6950":
                            blnReturn = true;
                            break;
                        case "6952":
                            blnReturn = true;
                            break;
                        case "6966":
                            blnReturn = true;
                            break;
                        case "6999":
                            blnReturn = true;
                            break;
                        case "7901":
                            blnReturn = true;
                            break;
                        case "7903":
                            blnReturn = true;
                            break;
                        case "7910":
                            blnReturn = true;
                            break;
                        case "7912":
                            blnReturn = true;
                            break;
                        case "7900":
                            blnReturn = true;
                            break;
                        case "7906":
                            blnReturn = true;
                            break;
                        case "7959":
                            blnReturn = true;
                            break;
                        case "7902":
                            blnReturn = true;
                            break;
                        case "7904":
                            blnReturn = true;
                            break;
                        case "7909":
                            blnReturn = true;
                            break;
                        case "7925":
                            blnReturn = true;
                            break;
                        case "7927":
                            blnReturn = true;
                            break;
                        case "7905":
                            blnReturn = true;
                            break;
                        case "7907":
                            blnReturn = true;
                            break;
                        case "7950":
                            blnReturn = true;
                            break;
                        case "7952":
                            blnReturn = true;
                            break;
                        case "7966":
                            blnReturn = true;
                            break;
                        case "7999":
                            blnReturn = true;
                            break;
                        // Any value outside the listed codes gives false; a null string also lands
                        // here, because a string switch with no null case takes the default
                        // branch.
                        default:
                            blnReturn = false;
                            break;
                    }
                }
                else
                {
                    // When the load reports failure, an empty table is treated as a plain
                    // non-specialist answer, while a failed load that still left rows in the table
                    // is treated as an error.
                    if (rdtRegistration.Rows.Count == 0)
                    {
                        blnReturn = false;
                    }
                    else
                    {
                        // This exception reaches the caller through the generic catch below, which
                        // rethrows it.
                        throw new System.Exception("Error retrieving registration details");
                    }
                }
            }
            catch (SqlException ex)
            {
                // Both handlers only rethrow, so database and other errors from loading or from
                // this method propagate unchanged to the caller.
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            // Reached only when no exception occurred: true for a matching code in the first row,
            // false for any other code or for an empty table.
            return blnReturn;

        }
      
    }
}
