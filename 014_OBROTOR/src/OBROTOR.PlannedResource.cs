/*
 * Business-layer wrapper for planned-resource rows that mirrors the planned-period class: every
 * public method builds a clsDALPlannedResource, passes its arguments through and returns the data
 * layer's boolean. Reads, deletes and the lookups by user foreign key call the data layer
 * directly. InsertRow and UpdateRow run clsPlannedResourceValidate first and write only on a true
 * result, leaving validator messages in the caller's list. SaveRow decides between update and
 * insert from the primary key. Overloads taking a SqlConnection and SqlTransaction forward them so
 * the write runs inside the caller's transaction, and every exception caught is rethrown to the
 * caller.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using System.Collections.Generic;

namespace OBROTOR
{
    /// <summary>
    /// Stateless: the class declares no fields, and each call creates its own data-layer and
    /// validator instances.
    /// </summary>
    public class clsPlannedResource
    {
        /// <summary>
        /// Reads the planned resource with primary key vintPK into rdtPlannedResource by ref and
        /// returns SelectRow's result unchanged.
        /// </summary>
        public bool GetPlannedResourceRow(
          int vintPK,
          ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource
          )
        {
            // Starts true but always takes the data layer's answer before the return, or is
            // dropped when an exception leaves the method.
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            // Errors are not converted into a false return. Both handlers throw again, so a false
            // here can only come from the data layer itself.
            try
            {
                blnSuccessful = dalPlannedResource.SelectRow(
                  vintPK,
                  ref rdtPlannedResource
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
        /// Fills rdtPlannedResource with the rows SelectRows yields. The caller supplies only the
        /// table, with no key or filter.
        /// </summary>
        public bool GetPlannedResourceRows(
          ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                blnSuccessful = dalPlannedResource.SelectRows(
                  ref rdtPlannedResource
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
        /// Removes the planned resource with key vintPK. Any planned-period rows pointing at it are
        /// not deleted by this method; DeleteRowsByFKPlannedResource in clsPlannedPeriod covers
        /// those.
        /// </summary>
        public bool DeletePlannedResourceRow(
          int vintPK
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                blnSuccessful = dalPlannedResource.DeleteRow(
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
        /// No argument is passed, so the scope of the delete lies wholly with the data layer's
        /// DeleteRows, and nothing is validated first.
        /// </summary>
        public bool DeletePlannedResourceRows()
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                blnSuccessful = dalPlannedResource.DeleteRows();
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
        /// Validate-then-insert on the data layer's own connection. When the insert goes ahead,
        /// rintPKRowJustInserted travels by ref to the data layer so the generated key can reach
        /// the caller.
        /// </summary>
        public bool InsertRow(
          dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate valPlannedResource = new clsPlannedResourceValidate();

            try
            {
                // The validator reads the row and may append to the caller's message list, which
                // it receives by ref; its boolean result decides whether any database call
                // follows.
                blnSuccessful = valPlannedResource.ValidatePlannedResource(
                  vdrPlannedResource,
                  ref rlsBLLMessage
                  );
                // A failed validation returns false without touching the database, and
                // rintPKRowJustInserted keeps whatever value the caller passed in.
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedResource.InsertRow(
                      vdrPlannedResource,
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
        /// Same flow as the other InsertRow, except rcnn and rtrn are forwarded by ref. The method
        /// never opens, commits or rolls back the transaction, so undoing the insert is up to the
        /// caller.
        /// </summary>
        public bool InsertRow(
          dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate valPlannedResource = new clsPlannedResourceValidate();

            try
            {
                blnSuccessful = valPlannedResource.ValidatePlannedResource(
                  vdrPlannedResource,
                  ref rlsBLLMessage
                  );
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedResource.InsertRow(
                      vdrPlannedResource,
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
        /// Runs the validator and, on success, asks the data layer to update the stored row
        /// matching vdrPlannedResource on its own connection.
        /// </summary>
        public bool UpdateRow(
          dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
          ref List<clsBLLMessage> rlsBLLMessage
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate valPlannedResource = new clsPlannedResourceValidate();

            try
            {
                blnSuccessful = valPlannedResource.ValidatePlannedResource(
                  vdrPlannedResource,
                  ref rlsBLLMessage
                  );
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedResource.UpdateRow(
                      vdrPlannedResource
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
        /// Transactional update: rcnn and rtrn pass unchanged to the data layer after the same
        /// validation gate, so the update commits or rolls back with the caller's transaction.
        /// </summary>
        public bool UpdateRow(
          dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate valPlannedResource = new clsPlannedResourceValidate();

            try
            {
                blnSuccessful = valPlannedResource.ValidatePlannedResource(
                  vdrPlannedResource,
                  ref rlsBLLMessage
                  );
                if (blnSuccessful == true)
                {
                    blnSuccessful = dalPlannedResource.UpdateRow(
                      vdrPlannedResource,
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
        /// Chooses between the data layer's update and insert from the row's own key, so one call
        /// serves both new and existing planned resources.
        /// </summary>
        public bool SaveRow(
          dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                // The key test is strictly greater than zero: a lngPKPlannedResource of 15 updates
                // the existing row, while 0 (or a negative value) inserts and lets the data layer
                // report the new key through rintPKRowJustInserted.
                if (vdrPlannedResource.lngPKPlannedResource > 0)
                {
                    blnSuccessful = dalPlannedResource.UpdateRow(
                      vdrPlannedResource
                      );
                }
                else
                {
                    blnSuccessful = dalPlannedResource.InsertRow(
                      vdrPlannedResource,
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
        /// Same update-or-insert choice as the other SaveRow, but both branches hand the caller's
        /// connection and transaction to the data layer, so this write can be grouped with others
        /// in a single transaction.
        /// </summary>
        public bool SaveRow(
          dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                if (vdrPlannedResource.lngPKPlannedResource > 0)
                {
                    blnSuccessful = dalPlannedResource.UpdateRow(
                      vdrPlannedResource,
                      ref rcnn,
                      ref rtrn
                      );
                }
                else
                {
                    blnSuccessful = dalPlannedResource.InsertRow(
                      vdrPlannedResource,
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
        /// Loads the planned resources whose user foreign key equals vintFK into rdtPlannedResource
        /// and returns SelectByFKUser's result; an empty match is left to the data layer to report.
        /// </summary>
        public bool GetRowsByFKUser(
          int vintFK,
          ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource
          )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                blnSuccessful = dalPlannedResource.SelectByFKUser(
                  vintFK,
                  ref rdtPlannedResource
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
        /// Deletes planned resources by user foreign key in a single DeleteByFKUser call and
        /// returns its result; the rows affected and any failure behaviour come from the data
        /// layer.
        /// </summary>
        public bool DeleteRowsByFKUser(
            int vintFK
            )
        {
            bool blnSuccessful = true;
            clsDALPlannedResource dalPlannedResource = new clsDALPlannedResource();

            try
            {
                blnSuccessful = dalPlannedResource.DeleteByFKUser(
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
