/*
 * Business-layer operations on personal-representative rows, forwarding to
 * DORVAVO.clsDALPersonalRep, which is created fresh in each method and referenced by its full
 * namespace. Inserts and updates pass through clsPersonalRepValidate first and reach the database
 * only when validation returns true. SaveRow does not call the data-access layer itself; it picks
 * this class's UpdateRow or InsertRow from the row's key, so saves get the same validation.
 * Overloads with rcnn and rtrn keep the work on the caller's connection and transaction.
 */
namespace BRASAVEL
{
    using System;
    using System.Data.SqlClient;
    using System.Collections.Generic;

    /// <summary>
    /// Declares no fields, so each method is self-contained and the methods can be called in any
    /// order.
    /// </summary>
    public class clsPersonalRep
    {
        #region "methods"

        public bool GetPersonalRepRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // The bool and the contents of rdtPersonalRep come from SelectRow for key vintPK;
                // if the call throws, the exception is rethrown instead of returning false.
                success = clsDALPersonalRep.SelectRow(vintPK, ref rdtPersonalRep);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool GetPersonalRepRows(ref DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // Selects with no filter into rdtPersonalRep; the result is whatever the
                // data-access layer reports.
                success = clsDALPersonalRep.SelectRows(ref rdtPersonalRep);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool DeletePersonalRepRow(int vintPK)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // Deletes by primary key; the bool mirrors the data-access result.
                success = clsDALPersonalRep.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool DeletePersonalRepRows()
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // No key is passed, so nothing narrows this delete.
                success = clsDALPersonalRep.DeleteRows();
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool InsertRow(DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();
            clsPersonalRepValidate clsPersonalRepValidate = new clsPersonalRepValidate();

            try
            {
                // An invalid row returns false without touching the database, and
                // rintPKRowJustInserted keeps the value the caller passed in.
                if (clsPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage))
                {
                    // When validation passes, the new key is returned through
                    // rintPKRowJustInserted.
                    success = clsDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool InsertRow(DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();
            clsPersonalRepValidate clsPersonalRepValidate = new clsPersonalRepValidate();

            try
            {
                if (clsPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage))
                {
                    // The insert joins the caller's transaction; this method neither commits nor
                    // rolls back it.
                    success = clsDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();
            clsPersonalRepValidate clsPersonalRepValidate = new clsPersonalRepValidate();

            try
            {
                if (clsPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage))
                {
                    // Like InsertRow, the update is skipped when validation fails, giving a false
                    // return.
                    success = clsDALPersonalRep.UpdateRow(vdrPersonalRep);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();
            clsPersonalRepValidate clsPersonalRepValidate = new clsPersonalRepValidate();

            try
            {
                if (clsPersonalRepValidate.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage))
                {
                    // The update uses the caller's rcnn and rtrn, so its effect lasts only if the
                    // caller later commits.
                    success = clsDALPersonalRep.UpdateRow(vdrPersonalRep, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// Chooses between update and insert from the row's own key. It goes through UpdateRow or
        /// InsertRow, so the row is validated and any messages are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;

            try
            {
                // lngPKPersonalRep 42 sends the row to UpdateRow, while 0 or a negative value
                // sends it to InsertRow.
                if (vdrPersonalRep.lngPKPersonalRep > 0)
                {
                    success = UpdateRow(vdrPersonalRep, ref rlsBLLMessage);
                }
                else
                {
                    // Only this path can set rintPKRowJustInserted; after an update it is
                    // unchanged.
                    success = InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException exc)
            {
                // Exceptions from UpdateRow or InsertRow are already rethrown there and pass
                // through these handlers to the caller again.
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// Insert-or-update on the caller's connection and transaction, using the same key rule as
        /// the other SaveRow and also with validation.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;

            try
            {
                if (vdrPersonalRep.lngPKPersonalRep > 0)
                {
                    success = UpdateRow(vdrPersonalRep, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert branch passes rcnn and rtrn along, so a new row is stored only if
                    // the caller commits the transaction.
                    success = InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool GetRowsByFKTitlePersonalRep(int vintFK, ref DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // vintFK is matched against the TitlePersonalRep foreign key, and the matching
                // rows go into rdtPersonalRep.
                success = clsDALPersonalRep.SelectByFKTitlePersonalRep(vintFK, ref rdtPersonalRep);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool GetRowsByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // Same lookup pattern, matching on the Employee foreign key.
                success = clsDALPersonalRep.SelectByFKEmployee(vintFK, ref rdtPersonalRep);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool DeleteRowsByFKTitlePersonalRep(int vintFK)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // Removes every personal-representative row whose TitlePersonalRep foreign key
                // equals vintFK, so a single call can remove several rows.
                success = clsDALPersonalRep.DeleteByFKTitlePersonalRep(vintFK);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool success = true;
            DORVAVO.clsDALPersonalRep clsDALPersonalRep = new DORVAVO.clsDALPersonalRep();

            try
            {
                // Deletes by the Employee foreign key; a database failure reaches the caller as a
                // rethrown SqlException.
                success = clsDALPersonalRep.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        #endregion
    }
}
