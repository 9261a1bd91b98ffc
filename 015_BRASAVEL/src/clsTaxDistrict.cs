/*
 * Gives the business layer for the tax district table. Each method creates its own
 * clsDALTaxDistrict, passes its arguments through and returns that object's bool, filling
 * caller-supplied typed DataTables by ref. InsertRow and UpdateRow run
 * clsTaxDistrictValidate.ValidateTaxDistrict first, add its reasons to the caller's message list,
 * and write only if it passes. SaveRow goes through this class's own InsertRow and UpdateRow, so
 * every save is validated as well. Overloads that take a SqlConnection and SqlTransaction run the
 * write inside the caller's transaction and leave commit and rollback to the caller.
 */
using System;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Collections.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Keeps no fields, so each call is independent of earlier ones.
    /// </summary>
    public class clsTaxDistrict
    {
        //Custom select methods here
        public bool GetTaxDistrictWherestrTaxDistrictEqualsRows(string vstrTaxDistrict, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            // Fills rdtTaxDistrict with the rows whose district value equals vstrTaxDistrict. How
            // the match is made is decided by the data layer's select.
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                string vstrTaxDistrictLocal = vstrTaxDistrict;

                blnSuccess = clsDALTaxDistrict.SelectTaxDistrictWherestrTaxDistrictEquals(vstrTaxDistrict, ref rdtTaxDistrict);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                // Each handler rethrows at once, so an exception always propagates. A false return
                // therefore comes only from the data layer or from validation.
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        } 

        /// <summary>
        /// Loads the row with key vintPK. A missing key is reported through the data layer's bool,
        /// not by an exception raised here.
        /// </summary>
        public bool GetTaxDistrictRow(int vintPK, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                int vintPKLocal = vintPK;

                blnSuccess = clsDALTaxDistrict.SelectRow(vintPKLocal, ref rdtTaxDistrict);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        } 

        /// <summary>
        /// Loads all tax district rows into the table the caller passed in.
        /// </summary>
        public bool GetTaxDistrictRows(ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                blnSuccess = clsDALTaxDistrict.SelectRows(ref rdtTaxDistrict);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes one row by key. No validation runs and no message list is taken, so the bool and
        /// any exception are the only feedback.
        /// </summary>
        public bool DeleteTaxDistrictRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                int vintPKLocal = vintPK;

                blnSuccess = clsDALTaxDistrict.DeleteRow(vintPKLocal);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        } 

        /// <summary>
        /// Deletes every tax district row in one call. No connection is passed in, so this runs
        /// outside any transaction the caller may hold.
        /// </summary>
        public bool DeleteTaxDistrictRows()
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                blnSuccess = clsDALTaxDistrict.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Rejected rows never reach the database: false is returned and ValidateTaxDistrict's
        /// reasons stay in rlsBLLMessage. On success the data layer sets rintPKRowJustInserted to
        /// the new key.
        /// </summary>
        public bool InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same checks as the plain InsertRow. The insert joins rtrn on rcnn, and commit or
        /// rollback stays with the caller, so a later failure in the caller's work can still undo
        /// this insert.
        /// </summary>
        public bool InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates and then updates the row identified by its own lngPKTaxDistrict. A rejected
        /// row is not written.
        /// </summary>
        public bool UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validation runs before anything touches the database. Only the update itself uses rcnn
        /// and rtrn.
        /// </summary>
        public bool UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Chooses by key: lngPKTaxDistrict above zero means update, and zero or negative means
        /// insert. It goes through InsertRow or UpdateRow, so the row is validated and the reasons
        /// for a rejection are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // For example, a row with key 0 goes to InsertRow and rintPKRowJustInserted
                // receives the new key. A row with key 7 goes to UpdateRow, and
                // rintPKRowJustInserted is left as the caller passed it.
                if (vdrTaxDistrict.lngPKTaxDistrict > 0)
                {
                    blnSuccess = UpdateRow(vdrTaxDistrict, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional version of SaveRow with the same key rule and the same validation.
        /// The caller owns the transaction.
        /// </summary>
        public bool SaveRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // The same example holds here: key 7 updates inside rtrn and key 0 inserts inside
                // rtrn. In either case validation runs first, and a rejected row returns false
                // without writing anything.
                if (vdrTaxDistrict.lngPKTaxDistrict > 0)
                {
                    blnSuccess = UpdateRow(vdrTaxDistrict, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnSuccess = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnSuccess = false;
                throw exception;
            }
            return blnSuccess;
        }
}
}
