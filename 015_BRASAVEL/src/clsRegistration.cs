/*
 * Gives callers business-level access to registration rows. Reads, deletes, inserts, updates and
 * saves all go through clsDALRegistration, and inserts and updates first pass the row to
 * clsRegistrationValidate. Insert, update and save each have two overloads. One lets the data
 * layer run the statement on its own; the other takes a caller's SqlConnection and SqlTransaction
 * by ref, so the work joins a transaction the caller commits or rolls back. IsSpecialistProduct
 * reads the registration rows and checks the first row's group code against a fixed list of codes.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using BRASAVEL;
namespace BRASAVEL
{
    public class clsRegistration
    {

        #region "Selects"

        /// <summary>
        /// Fills rdtRegistration with the row whose key is vintPK. The result is the data layer's
        /// flag, and exceptions reach the caller.
        /// </summary>
        public bool GetRegistrationRow(int vintPK, ref dstRegistration.tblRegistrationDataTable rdtRegistration)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();

            try
            {
                success = clsDALRegistration.SelectRow(vintPK, ref rdtRegistration);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Loads the rows the data layer's SelectRows returns into rdtRegistration;
        /// IsSpecialistProduct relies on this method and reads the first row.
        /// </summary>
        public bool GetRegistrationRows(ref dstRegistration.tblRegistrationDataTable rdtRegistration)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();

            try
            {
                success = clsDALRegistration.SelectRows(ref rdtRegistration);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Deletes"

        /// <summary>
        /// Removes the row with key vintPK; the result is the data layer's flag, not a check made
        /// here.
        /// </summary>
        public bool DeleteRegistrationRow(int vintPK)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();

            try
            {
                success = clsDALRegistration.DeleteRow(vintPK);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Calls the data layer's DeleteRows with no key or filter, so what it removes is decided
        /// there.
        /// </summary>
        public bool DeleteRegistrationRows()
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();

            try
            {
                success = clsDALRegistration.DeleteRows();
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        #endregion

        #region "Inserts"

        /// <summary>
        /// Validates before writing. When ValidateRegistration returns false, the insert is skipped
        /// and false comes back; rlsBLLMessage is passed by ref to the validator.
        /// </summary>
        public bool InsertRow(dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();
            clsRegistrationValidate clsRegistrationValidate = new clsRegistrationValidate();

            try
            {
                if (clsRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed by ref so the data layer can hand back the
                    // key of the inserted row; it is not touched when validation fails.
                    success = clsDALRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Has the same validation step as the other InsertRow, but the insert runs on the caller's
        /// rcnn and rtrn. Nothing here commits, rolls back or closes them, so the caller must.
        /// </summary>
        public bool InsertRow(dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();
            clsRegistrationValidate clsRegistrationValidate = new clsRegistrationValidate();

            try
            {
                if (clsRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    success = clsDALRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Updates"

        /// <summary>
        /// Updates the row only after ValidateRegistration passes; a failed validation returns
        /// false without any database call.
        /// </summary>
        public bool UpdateRow(dstRegistration.tblRegistrationRow vdrRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();
            clsRegistrationValidate clsRegistrationValidate = new clsRegistrationValidate();

            try
            {
                if (clsRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    success = clsDALRegistration.UpdateRow(vdrRegistration);
                }
                else 
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Runs a validated update on the caller's connection and transaction; as with the
        /// transactional InsertRow, ending the transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(dstRegistration.tblRegistrationRow vdrRegistration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();
            clsRegistrationValidate clsRegistrationValidate = new clsRegistrationValidate();

            try
            {
                if (clsRegistrationValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
                {
                    success = clsDALRegistration.UpdateRow(vdrRegistration, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Save"

        /// <summary>
        /// Chooses update when lngPKRegistration is above zero and insert otherwise. For example,
        /// key 7 updates row 7, while key 0 inserts and sets rintPKRowJustInserted. It calls
        /// clsDALRegistration directly, so no validator runs on this path, unlike InsertRow and
        /// UpdateRow.
        /// </summary>
        public bool SaveRow(dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();

            try
            {
                if (vdrRegistration.lngPKRegistration > 0)
                {
                    //Record Does Exist, Run Update
                    success = clsDALRegistration.UpdateRow(vdrRegistration);
                }
                else
                {
                    //Record Does Not Exist, Run Insert
                    success = clsDALRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Makes the same insert-or-update choice as the other SaveRow, run on the caller's rcnn
        /// and rtrn, and goes straight to the data layer without a validator call.
        /// </summary>
        public bool SaveRow(dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALRegistration clsDALRegistration = new clsDALRegistration();

            try
            {
                // Only a strictly positive key counts as an existing record, so a negative key
                // also takes the insert branch.
                if (vdrRegistration.lngPKRegistration > 0)
                {
                    //Record Does Exist, Run Update
                    success = clsDALRegistration.UpdateRow(vdrRegistration, ref rcnn, ref rtrn);
                }
                else
                {
                    //Record Does Not Exist, Run Insert
                    success = clsDALRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }
            return success;
        }
        #endregion

        #region "Validations"

        /// <summary>
        /// Returns true when the first registration row's strRegistrationPINGroup3 is one of the
        /// codes listed in the switch, and false for any other value or when no registration rows
        /// exist. It creates its own clsRegistration to run GetRegistrationRows, so it reads no
        /// state from the instance it is called on.
        /// </summary>
        public bool IsSpecialistProduct()
        {
            bool success = false;
            clsRegistration clsRegistration = new clsRegistration();
            dstRegistration.tblRegistrationDataTable rdt = new dstRegistration.tblRegistrationDataTable();

            try
            {
                // Only rdt[0] is examined; any further rows play no part in the result.
                if (clsRegistration.GetRegistrationRows(ref rdt))
                {
                    // Matching is an exact string comparison, so a code with extra spaces or a
                    // different length falls through to default.
                    switch (rdt[0].strRegistrationPINGroup3)
                    {

                        case "8901": success = true; break;
                        case "8903": success = true; break;
                        case "8910": success = true; break;
                        case "8912": success = true; break;

                        case "8900": success = true; break;
                        case "8906": success = true; break;
                        case "8959": success = true; break;

                        case "8902": success = true; break;
                        case "8904": success = true; break;
                        case "8909": success = true; break;
                        case "8925": success = true; break;
                        case "8927": success = true; break;

                        case "8905": success = true; break;
                        case "8907": success = true; break;
                        case "8950": success = true; break;
                        case "8952": success = true; break;
                        case "8966": success = true; break;
                        case "8999": success = true; break;

                        case "9901": success = true; break;
                        case "9903": success = true; break;
                        case "9910": success = true; break;
                        case "9912": success = true; break;

                        case "9900": success = true; break;
                        case "9906": success = true; break;
                        case "9959": success = true; break;

                        case "9902": success = true; break;
                        case "9904": success = true; break;
                        case "9909": success = true; break;
                        case "9925": success = true; break;
                        case "9927": success = true; break;

                        case "9905": success = true; break;
                        case "9907": success = true; break;
                        case "9950": success = true; break;
                        case "9952": success = true; break;
                        case "9966": success = true; break;
                        case "9999": success = true; break;


                        // Any code not listed above gives false.
                        default: success =  false;break;

                    }

                }
                else
                {
                    // A false select is judged by row count. Zero rows means there is no
                    // registration, so the answer is false; rows present alongside a false flag
                    // count as a failed read.
                    if (rdt.Rows.Count == 0)
                    {
                        success = false;
                    }
                    else
                    {
                        // This exception is caught by the catch for Exception below and rethrown,
                        // so the caller receives it with this message.
                        throw new Exception("Error retrieving registration details");
                    }
                }

            }
            catch (SqlException xec)
            {
                throw xec;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return success;
        }

        #endregion
    }
}
