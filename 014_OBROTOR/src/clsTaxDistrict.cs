/*
 * Acts as a business-layer front for tax district rows: each method builds a new
 * clsDALTaxDistrict, forwards the call and returns the data layer's success flag, so no state is
 * kept between calls. Reads fill a caller-supplied typed table passed by ref. Insert, update and
 * save first run clsTaxDistrictValidate against the row; when that fails they return false without
 * reaching the database and leave the reasons in the caller's message list. Overloads that take a
 * connection and transaction hand them to the data layer, so the write runs inside the caller's
 * transaction; commit and rollback are never done here.
 */
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

/// <summary>
/// Summary description for clsTaxDistrict
/// </summary>
namespace OBROTOR
{
    public class clsTaxDistrict
    {
        /// <summary>
        /// Looks up rows by tax district text rather than by key. The string goes to the data layer
        /// unchanged, so any trimming or case rules belong to the data layer.
        /// </summary>
        public Boolean GetTaxDistrictWherestrTaxDistrictEqualsRows(string vstrTaxDistrict, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            try
            {
                blnSuccess = clsDALTaxDistrict.SelectTaxDistrictWherestrTaxDistrictEquals(vstrTaxDistrict, ref rdtTaxDistrict);
            }
            catch (SqlException exSQL)
            {
                // Both catch blocks rethrow, so a failing query reaches the caller as an exception
                // rather than a false result; false comes back only when the data layer itself
                // returns it.
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetTaxDistrictRow(int vintPK, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            try
            {
                // Fills rdtTaxDistrict with the row whose key is vintPK; because the table is
                // passed by ref, the caller's own instance is the one filled.
                blnSuccess = clsDALTaxDistrict.SelectRow(vintPK, ref rdtTaxDistrict);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public bool GetTaxDistrictRows(ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            try
            {
                // No filter is passed, so the table receives whatever set SelectRows returns; to
                // get one district use GetTaxDistrictRow or the text lookup.
                blnSuccess = clsDALTaxDistrict.SelectRows(ref rdtTaxDistrict);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean DeleteTaxDistrictRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            try
            {
                // Deletes by key without running clsTaxDistrictValidate or any other check here;
                // whether a missing key yields false is decided by the data layer.
                blnSuccess = clsDALTaxDistrict.DeleteRow(vintPK);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean DeleteTaxDistrictRows()
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            try
            {
                // Takes no key, filter or transaction, so it removes whatever DeleteRows covers on
                // its own connection; this class has no delete overload that joins a caller's
                // transaction.
                blnSuccess = clsDALTaxDistrict.DeleteRows();
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************


        public Boolean InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();
            try
            {
                // Validation gates the insert: when it fails the data layer is never called, false
                // is returned and rintPKRowJustInserted keeps the value the caller passed in.
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    // The key is passed by ref so the data layer can set rintPKRowJustInserted;
                    // the returned flag is the data layer's own.
                    blnSuccess = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict,
                                   ref int rintPKRowJustInserted,
                                   ref List<clsBLLMessage> rlsBLLMessage,
                                   ref SqlConnection rcnn,
                                   ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();
            try
            {
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    // Uses the same validation gate as the plain insert, but rcnn and rtrn are
                    // forwarded by ref so the insert shares the caller's connection and
                    // transaction. A false here rolls nothing back; that is left to the caller.
                    blnSuccess = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted,
                                                                ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();
            try
            {
                // No key check is made here: the validated row is handed to UpdateRow, and the
                // data layer decides which stored row it matches.
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict,
                                    ref List<clsBLLMessage> rlsBLLMessage,
                                   ref SqlConnection rcnn,
                                   ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();
            try
            {
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    // The transactional update forwards rcnn and rtrn, so several writes can be
                    // committed or rolled back together by the caller.
                    blnSuccess = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean SaveRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // The row is validated first with clsTaxDistrictValidate. Failures are added to
                // rlsBLLMessage and nothing is saved.
                clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();
                if (!clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    blnSuccess = false;
                }
                else if (vdrTaxDistrict.lngPKTaxDistrict > 0)
                {
                    // A key above zero is treated as an existing row: for example, a key of 12
                    // updates, while 0 or a negative key inserts. On this path
                    // rintPKRowJustInserted is never touched.
                    blnSuccess = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict);
                }
                else
                {
                    // This method calls the data layer directly rather than this class's
                    // InsertRow, so the validation above is the only one run on this path.
                    blnSuccess = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, 
                        ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean SaveRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict,
                                  ref int rintPKRowJustInserted,
                                  ref List<clsBLLMessage> rlsBLLMessage,
                                  ref SqlConnection rcnn,
                                  ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            
            try
            {
                // Also validates first. A key above zero updates and any other key inserts, both
                // using the caller's transaction.
                clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();
                if (!clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    blnSuccess = false;
                }
                else if (vdrTaxDistrict.lngPKTaxDistrict > 0)
                {
                    // Both branches pass the caller's connection and transaction. On the update
                    // branch rintPKRowJustInserted is left as the caller set it.
                    blnSuccess = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict,
                                                                ref rcnn, ref rtrn);
                }
                else
                {
                    // When the key is zero or less, the row is inserted and the new key can come
                    // back through rintPKRowJustInserted.
                    blnSuccess = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, 
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
    }
}
