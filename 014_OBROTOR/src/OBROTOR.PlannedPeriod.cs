/*
 * Business-layer wrapper around the planned-period data access class: each public method creates a
 * clsDALPlannedPeriod, forwards its arguments and returns the data layer's boolean result. Reads
 * and deletes go straight to the data layer. InsertRow and UpdateRow first pass the row through
 * clsPlannedPeriodValidate and call the data layer only when it returns true, collecting its
 * messages in the caller's list. SaveRow chooses update or insert from the row's primary key. Each
 * write has a second overload that hands the caller's SqlConnection and SqlTransaction to the data
 * layer, so several writes can share one transaction, and every caught exception is thrown again
 * rather than turned into false.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using System.Collections.Generic;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields: every method makes its own data-layer object, plus a validator for inserts
    /// and updates, so no state carries from one call to the next.
    /// </summary>
    public class clsPlannedPeriod
    {
        /// <summary>
        /// Fetches one planned-period row by primary key into rdtPlannedPeriod. The table is passed
        /// by ref, so the data layer can fill it or hand back a different table instance, and the
        /// return value is exactly what SelectRow reports.
        /// </summary>
        public bool GetPlannedPeriodRow(
          int vintPK,
          ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod
          )
        {
            // The initial true is never returned as is. It is always replaced by the data-layer
            // result, or dropped when an exception propagates.
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            // Both catch blocks rethrow, so this method never returns false because of an error;
            // callers must handle SqlException and other exceptions themselves.
            try
            {
                blnSuccessful = dalPlannedPeriod.SelectRow(
                  vintPK,
                  ref rdtPlannedPeriod
                  );
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Loads into rdtPlannedPeriod whatever rows the data layer's SelectRows returns, with no
        /// key or filter supplied from this side.
        /// </summary>
        public bool GetPlannedPeriodRows(
          ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnSuccessful = dalPlannedPeriod.SelectRows(
                  ref rdtPlannedPeriod
                  );
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the planned-period row with key vintPK and returns DeleteRow's result. No
        /// validation runs and no other table is touched by this method.
        /// </summary>
        public bool DeletePlannedPeriodRow(
          int vintPK
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnSuccessful = dalPlannedPeriod.DeleteRow(
                  vintPK
                  );
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Takes no key, so which rows DeleteRows removes is decided entirely by the data layer. As
        /// with the other deletes, there is no validation step.
        /// </summary>
        public bool DeletePlannedPeriodRows()
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnSuccessful = dalPlannedPeriod.DeleteRows();
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Validates, then inserts one row on the data layer's own connection.
        /// rintPKRowJustInserted is passed by ref into the data layer's InsertRow, which is where
        /// the new key can be written back.
        /// </summary>
        public bool InsertRow(
          dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate valPlannedPeriod = new clsPlannedPeriodValidate();

            try
            {
                // Validation runs before any database work. The validator gets the caller's
                // message list by ref, and whatever it adds stays there for the caller to show.
                blnSuccessful = valPlannedPeriod.ValidatePlannedPeriod(
                  vdrPlannedPeriod,
                  ref rlsBLLMessage
                  );
                // Only a true from validation reaches the data layer. A false is returned as is,
                // and this method then leaves the database and rintPKRowJustInserted untouched.
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedPeriod.InsertRow(
                      vdrPlannedPeriod,
                      ref rintPKRowJustInserted
                      );
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Same validate-then-insert flow, but the caller's connection and transaction go by ref to
        /// the data layer. This method neither opens, commits nor rolls them back, so the caller
        /// decides whether the insert is kept.
        /// </summary>
        public bool InsertRow(
          dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate valPlannedPeriod = new clsPlannedPeriodValidate();

            try
            {
                blnSuccessful = valPlannedPeriod.ValidatePlannedPeriod(
                  vdrPlannedPeriod,
                  ref rlsBLLMessage
                  );
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedPeriod.InsertRow(
                      vdrPlannedPeriod,
                      ref rintPKRowJustInserted,
                      ref rcnn,
                      ref rtrn
                      );
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }


        /// <summary>
        /// Validates the row and, only if that passes, updates it through the data layer on its own
        /// connection; the data layer's UpdateRow decides which stored row matches
        /// vdrPlannedPeriod.
        /// </summary>
        public bool UpdateRow(
          dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
          ref List<clsBLLMessage> rlsBLLMessage
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate valPlannedPeriod = new clsPlannedPeriodValidate();

            try
            {
                blnSuccessful = valPlannedPeriod.ValidatePlannedPeriod(
                  vdrPlannedPeriod,
                  ref rlsBLLMessage
                  );
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedPeriod.UpdateRow(
                      vdrPlannedPeriod
                      );
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Transactional update: the same validation gate as the other UpdateRow, with rcnn and
        /// rtrn handed unchanged to the data layer so the update joins the caller's transaction.
        /// </summary>
        public bool UpdateRow(
          dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate valPlannedPeriod = new clsPlannedPeriodValidate();

            try
            {
                blnSuccessful = valPlannedPeriod.ValidatePlannedPeriod(
                  vdrPlannedPeriod,
                  ref rlsBLLMessage
                  );
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedPeriod.UpdateRow(
                      vdrPlannedPeriod,
                      ref rcnn,
                      ref rtrn
                      );
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Insert-or-update helper keyed on the row's primary key, for callers that hold a row
        /// without knowing whether it is already stored.
        /// </summary>
        public bool SaveRow(
          dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();
            
            try
            {
                // A positive key means the row already exists: a lngPKPlannedPeriod of 42 takes
                // the update branch, while 0 or any negative value takes the insert branch, and
                // the new key can come back through rintPKRowJustInserted.
                if (vdrPlannedPeriod.lngPKPlannedPeriod > 0)
                {
                    blnSuccessful = dalPlannedPeriod.UpdateRow(
                      vdrPlannedPeriod
                      );
                }
                else
                {
                    blnSuccessful = dalPlannedPeriod.InsertRow(
                      vdrPlannedPeriod,
                      ref rintPKRowJustInserted
                      );
                }
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test picks UpdateRow or InsertRow, and in
        /// both branches the caller's connection and transaction go to the data layer by ref, so an
        /// insert and later updates can share one transaction.
        /// </summary>
        public bool SaveRow(
          dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                if (vdrPlannedPeriod.lngPKPlannedPeriod > 0)
                {
                    blnSuccessful = dalPlannedPeriod.UpdateRow(
                      vdrPlannedPeriod,
                      ref rcnn,
                      ref rtrn
                      );
                }
                else
                {
                    blnSuccessful = dalPlannedPeriod.InsertRow(
                      vdrPlannedPeriod,
                      ref rintPKRowJustInserted,
                      ref rcnn,
                      ref rtrn
                      );
                }
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Fills rdtPlannedPeriod with the planned-period rows linked to planned resource vintFK.
        /// No rows found is reported however SelectByFKPlannedResource reports it; this method adds
        /// no check of its own.
        /// </summary>
        public bool GetRowsByFKPlannedResource(
          int vintFK,
          ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnSuccessful = dalPlannedPeriod.SelectByFKPlannedResource(
                  vintFK,
                  ref rdtPlannedPeriod
                  );
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Passes vintFK to DeleteByFKPlannedResource and returns its result, so the rows are
        /// removed in one data-layer call rather than by looping over GetRowsByFKPlannedResource
        /// and DeletePlannedPeriodRow.
        /// </summary>
        public bool DeleteRowsByFKPlannedResource(
            int vintFK
            )
        {
            bool blnSuccessful = true;
            clsDALPlannedPeriod dalPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnSuccessful = dalPlannedPeriod.DeleteByFKPlannedResource(
                  vintFK
                  );
            }
            catch (SqlException excSQL)
            {
                blnSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnSuccessful = false;
                throw exc;
            }
            return blnSuccessful;
        }
    }
}
