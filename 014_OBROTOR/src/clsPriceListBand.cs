/*
 * Business layer for price-list bands: most methods create their own clsDALPriceListBand, delegate
 * the database work to it and pass back its bool result, so instances hold no state. Reads cover a
 * display query by price list, a lookup by primary key, all rows, rows by price-list key, and a
 * band lookup by frequency and quantity. That last lookup first reads the company's billing model
 * to decide whether frequency is used. Every insert and update runs clsPriceListBandValidate first
 * and touches the database only when validation passes, and SaveRow picks insert or update from
 * the row's primary key. Overloads taking a SqlConnection and SqlTransaction send the same work
 * through the caller's transaction.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using OBROTOR;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard.dstPriceListBandTableAdapters;
using QUAVOLIX.Datasets.Extended;
using OBROTOR.Datasets.Extended;
using QUAVOLIX.Datasets.Standard;
using OBROTOR.Statics;

namespace OBROTOR
{
    public class clsPriceListBand
    {
        #region "Service Methods"

        #region "Class Methods"

        /// <summary>
        /// Fills rdtPriceListBand with the display rows for one price list via the DAL. In both
        /// catch blocks the exception is rethrown, so control leaves there and the false set just
        /// before it never reaches the caller.
        /// </summary>
        public bool GetPriceListBandsForDisplayByPriceList(int vlngFKPriceList, ref dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.SelectPriceListBandsForDisplayByPriceList(vlngFKPriceList, ref rdtPriceListBand);
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }


        /// <summary>
        /// Looks up the company first and lets its billing model decide the frequency filter. For
        /// example, with quantity 15 and a frequency value of 2, a PayPerFrequency company queries
        /// with (company, 2, 15), while a company on any other model queries with (company, 0, 15).
        /// When the company row cannot be read, false is returned and rdtPriceListBand is left as
        /// passed in.
        /// </summary>
        public bool GetPriceListBandByFrequencyAndQuantity(int vlngFKCompany, int vlngenmPriceListFrequency, double vdblQuantity, ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            clsCompany clsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                if (clsCompany.GetCompanyRow(vlngFKCompany, ref dtCompany))
                {
                    // Only the first company row is used; GetCompanyRow returning true is relied
                    // on to mean that row exists.
                    dstCompany.tblCompanyRow drCompany = ((dstCompany.tblCompanyRow)(dtCompany.Rows[0]));

                    // If using a pay per frequency band model - use both frequency and quantity
                    if (drCompany.lngenmBillingModel == (int)Statics.clsEnum.enmBillingModel.PayPerFrequency)
                    {
                        blnSuccess = clsDALPriceListBand.SelectPriceListBandByFrequencyAndQuantity(vlngFKCompany, vlngenmPriceListFrequency, vdblQuantity, ref rdtPriceListBand);
                    }
                    else // Using pay per payroll only for now (pay per month)
                    {
                        // Zero is passed in place of the caller's frequency, so
                        // vlngenmPriceListFrequency has no effect for companies not on
                        // PayPerFrequency.
                        blnSuccess = clsDALPriceListBand.SelectPriceListBandByFrequencyAndQuantity(vlngFKCompany, 0, vdblQuantity, ref rdtPriceListBand);
                    }            
                }
                else
                {
                    // A company that cannot be read returns false here without adding any message,
                    // so the result alone does not tell it apart from a failed band query.
                    blnSuccess = false;
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw Exp;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Resets six columns to neutral values: zero for the price-list key, the two range bounds
        /// and the value, false for blnUnlimited, and an empty band name. The primary key column is
        /// not touched, so a row reset here and then passed to SaveRow keeps whatever PK it had,
        /// and that PK decides insert versus update. Returns true unless an assignment throws.
        /// </summary>
        public bool SetRowDefaults(ref dstPriceListBand.tblPriceListBandRow rdrPriceListBand)
        {
            bool blnSuccess = true;
            try
            {

                rdrPriceListBand.lngFKPriceList = 0;
                rdrPriceListBand.lngFrom = 0;
                rdrPriceListBand.lngTo = 0;
                rdrPriceListBand.blnUnlimited = false;
                rdrPriceListBand.strBandName = "";
                rdrPriceListBand.dblValue = 0;


            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }


        #endregion // Class Methods

        #region "Typical DAL Methods"


        /// <summary>
        /// Fills rdtPriceListBand with the row whose primary key is vintPK; what an unmatched key
        /// returns is up to the DAL's SelectRow.
        /// </summary>
        public bool GetPriceListBandRow(int vintPK, ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.SelectRow(vintPK, ref rdtPriceListBand);
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Fills rdtPriceListBand through SelectRows, which takes no filter argument.
        /// </summary>
        public bool GetPriceListBandRows(ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.SelectRows(ref rdtPriceListBand);
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Deletes by primary key through the DAL. No validation and no message list are involved,
        /// so the bool is the only outcome apart from an exception.
        /// </summary>
        public bool DeletePriceListBandRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.DeleteRow(vintPK);
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Calls DeleteRows, which receives no key or filter, so its scope is set entirely by the
        /// DAL; no validation step runs before it.
        /// </summary>
        public bool DeletePriceListBandRows()
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.DeleteRows();
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Validates before inserting. When ValidatePriceListBand returns false, the DAL is never
        /// called, the method returns false, rintPKRowJustInserted keeps its incoming value, and
        /// the reasons are whatever the validator appended to rlsBLLMessage. rintPKRowJustInserted
        /// is passed to the DAL by ref so it can report the new key.
        /// </summary>
        public bool InsertRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();
           

            try
            {
                // Validate - if true continue to save
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALPriceListBand.InsertRow(vdrPriceListBand, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Uses the same validation gate as the plain InsertRow, but sends the insert through rcnn
        /// and rtrn so it joins the caller's transaction. This method does not open, commit or
        /// close anything; that stays with the caller.
        /// </summary>
        public bool InsertRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                // Validate - if true continue to save
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALPriceListBand.InsertRow(vdrPriceListBand, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates the row through the DAL. On validation failure it returns false
        /// with the validator's messages and writes nothing.
        /// </summary>
        public bool UpdateRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                // Validate - if true continue to save
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALPriceListBand.UpdateRow(vdrPriceListBand);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the update is sent through rcnn and rtrn, so it joins
        /// whatever transaction the caller has open.
        /// </summary>
        public bool UpdateRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                // Validate - if true continue to save
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALPriceListBand.UpdateRow(vdrPriceListBand, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Chooses the operation from the primary key. A lngPKPriceListBand of 12 goes to UpdateRow
        /// and leaves rintPKRowJustInserted unchanged. A value of 0, or any value not above 0, goes
        /// to InsertRow, which can fill rintPKRowJustInserted. Both routes validate first.
        /// </summary>
        public bool SaveRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                // Present - no action other than update
                if (vdrPriceListBand.lngPKPriceListBand > 0)
                {
                    blnSuccess = UpdateRow(vdrPriceListBand, ref rlsBLLMessage);
                }
                else //  Not Present - insert and return PK of new row added
                {
                    blnSuccess = InsertRow(vdrPriceListBand, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Routes to the transactional UpdateRow and InsertRow overloads, so either choice runs on
        /// the caller's connection and transaction. The PK test is the same as in the plain
        /// SaveRow.
        /// </summary>
        public bool SaveRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {
                // Present - no action other than update
                if (vdrPriceListBand.lngPKPriceListBand > 0)
                {
                    blnSuccess = UpdateRow(vdrPriceListBand, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else //  Not Present - insert and return PK of new row added
                {
                    blnSuccess = InsertRow(vdrPriceListBand, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Fills rdtPriceListBand with the bands for one price list via SelectByFK.
        /// </summary>
        public bool GetRowsByFKPriceList(int vintFK, ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.SelectByFK(vintFK, ref rdtPriceListBand);
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Removes the bands for one price list by passing vintFK to DeleteByFKPriceList. Unlike
        /// the insert and update paths, no validation runs first.
        /// </summary>
        public bool DeleteRowsByWFKPriceList(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPriceListBand clsDALPriceListBand = new clsDALPriceListBand();

            try
            {
                blnSuccess = clsDALPriceListBand.DeleteByFKPriceList(vintFK);
            }
            catch (SqlException SqlExp)
            {
                blnSuccess = false;     // Return false and none of datatable datarows
                throw SqlExp;
            }
            catch (Exception Exp)
            {
                blnSuccess = false;
                throw Exp;
            }


            return blnSuccess;
        }


        #endregion //Typical DAL Methods

        #endregion // Service Methods

    }
}
