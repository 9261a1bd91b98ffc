/*
 * Each method builds a fresh DORVAVO.clsDALPriceListBand, hands the work to it, returns its
 * success flag and rethrows any exception. Inserts and updates first run clsPriceListBandValidate
 * and reach the data layer only when validation passes, leaving validator messages in the caller's
 * rlsBLLMessage list. SaveRow picks update or insert from the row's primary key. Each write method
 * has an overload that takes the caller's open SqlConnection and SqlTransaction, so the write can
 * join a larger unit of work. GetPriceListBandByFrequencyAndQuantity reads the company's billing
 * model first to decide whether the frequency is part of the band lookup.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; every method makes its own data-layer and validator objects, so one instance
    /// can serve any number of calls.
    /// </summary>
    public class clsPriceListBand
    {
        /// <summary>
        /// Sets row default values for a new row
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow rdrPriceListBand)
        {
            // Gives each listed column a value so that later typed reads of these columns do not
            // meet DBNull; lngFKPriceList, lngFrom and lngTo stay 0 until the caller sets them.
            Boolean blnFunctionOk = true;

            try
            {
                rdrPriceListBand.lngFKPriceList = 0;
                rdrPriceListBand.lngFrom = 0;
                rdrPriceListBand.lngTo = 0;
                rdrPriceListBand.blnUnlimited = false;
                rdrPriceListBand.strBandName = "";
                rdrPriceListBand.dblValue = 0;
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Returns the priceListBand record by its PK
        /// </summary>
        public Boolean GetPriceListBandRow(int vintPK,
            ref DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();
            
            try
            {
                // The data layer fills rdtPriceListBand in place, and its result is returned as
                // is, so an unknown PK is not turned into an error here.
                blnFunctionOk = clsDALPriceListBand.SelectRow(vintPK, ref rdtPriceListBand);
                
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Returns all priceListBand records
        /// </summary>
        public Boolean GetPriceListBandRows(ref DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();

            try
            {
                // No filter is passed, so every row SelectRows returns lands in the caller's
                // table.
                blnFunctionOk = clsDALPriceListBand.SelectRows(ref rdtPriceListBand);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Deletes priceListBand row by its PK
        /// </summary>
        public Boolean DeletePriceListBandRow(int vintPK)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();

            try
            {
                // Deletes by primary key with no validation step; whether a missing key counts as
                // failure is decided by DeleteRow.
                blnFunctionOk = clsDALPriceListBand.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Deletes all priceListBand rows
        /// </summary>
        public Boolean DeletePriceListBandRows()
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();

            try
            {
                // Passes no key or filter, so the whole delete is left to DeleteRows, with no
                // validation and no transaction parameter.
                blnFunctionOk = clsDALPriceListBand.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Checks the validity of the priceListBand row
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                // Validation comes before any database call: an invalid row returns false without
                // touching the data layer, and whatever the validator adds to rlsBLLMessage stays
                // there for the caller.
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed to the data layer only on this path; when
                    // validation fails it keeps the value the caller passed in.
                    blnFunctionOk = clsDALPriceListBand.InsertRow(vdrPriceListBand, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }
        /// <summary>
        /// Uses the same validate-then-insert steps as the overload above, but the insert runs on
        /// the caller's connection and transaction. This method neither commits nor rolls back, so
        /// after a false return or an exception the caller must end the transaction.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPriceListBand.InsertRow(vdrPriceListBand,
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Checks the validity of the priceListBand row before updating
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                // Updates are checked by the same validator as inserts; a failing row is never
                // written and the method returns false.
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPriceListBand.UpdateRow(vdrPriceListBand);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }
        /// <summary>
        /// This update joins rtrn, and committing or rolling back stays with whoever opened the
        /// transaction.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();
            clsPriceListBandValidate clsPriceListBandValidate = new clsPriceListBandValidate();

            try
            {
                if (clsPriceListBandValidate.ValidatePriceListBand(vdrPriceListBand, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPriceListBand.UpdateRow(vdrPriceListBand,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// If the PK is not 0 then it Updates, otherwise it inserts.
        /// It also checks that the row is valid before adding or updating
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOk = true;

            try
            {
                // A positive PK updates, and zero or a negative value inserts. For example,
                // lngPKPriceListBand 12 goes to UpdateRow and leaves rintPKRowJustInserted
                // untouched. A value of 0 goes to InsertRow, which passes rintPKRowJustInserted to
                // the data layer to receive the new key.
                if (vdrPriceListBand.lngPKPriceListBand > 0)
                {
                    blnFunctionOk = UpdateRow(vdrPriceListBand, ref rlsBLLMessage);
                }
                else
                {
                    blnFunctionOk = InsertRow(vdrPriceListBand, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }
        /// <summary>
        /// Uses the same PK test as the overload above, with both branches forwarding the caller's
        /// connection and transaction so the save becomes part of that transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnFunctionOk = true;

            try
            {
                if (vdrPriceListBand.lngPKPriceListBand > 0)
                {
                    blnFunctionOk = UpdateRow(vdrPriceListBand, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOk = InsertRow(vdrPriceListBand, ref rintPKRowJustInserted, ref rlsBLLMessage, 
                        ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Returns all PriceListBand records by FKPriceList
        /// </summary>
        public Boolean GetRowsByFKPriceList(int vintFK,
            ref DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();

            try
            {
                // Filters by the price list key vintFK; the caller's table is filled in place and
                // the data layer's flag is returned unchanged.
                blnFunctionOk = clsDALPriceListBand.SelectByFK(vintFK, ref rdtPriceListBand);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Deletes priceListBand rows by FKPriceList
        /// </summary>
        public Boolean DeleteRowsByWFKPriceList(int vintFK)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();

            try
            {
                // Takes no connection or transaction parameter, so this bulk delete cannot join a
                // caller's transaction; no validation runs first.
                blnFunctionOk = clsDALPriceListBand.DeleteByFKPriceList(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        //PriceListBands for display
        public Boolean GetPriceListBandsForDisplayByPriceList(int vlngFKPriceList,
            ref DORVAVO.Datasets.Extended.dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable rdtPriceListBand)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();

            try
            {
                // Fills the extended display table, not the standard band table, so the rows have
                // a different shape from those of GetRowsByFKPriceList.
                blnFunctionOk = clsDALPriceListBand.SelectPriceListBandsForDisplayByPriceList(vlngFKPriceList, ref rdtPriceListBand);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        //Working out invoice
        //Note for model A we don't need the frequency
        public bool GetPriceListBandByFrequencyAndQuantity(int vlngFKCompany, int vlngenmPriceListFrequency, double vdblQuantity, 
            ref DORVAVO.Datasets.Standard.dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPriceListBand clsDALPriceListBand = new DORVAVO.clsDALPriceListBand();
            clsCompany clsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable tblCompany
                = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                // The company row is loaded first because the lookup depends on its billing model;
                // if GetCompanyRow reports failure, no band query runs and the method returns
                // false.
                if (clsCompany.GetCompanyRow(vlngFKCompany, ref tblCompany))
                {
                    // Rows[0] relies on GetCompanyRow having filled a row whenever it reports
                    // success; an empty table would throw here, and the catch would rethrow.
                    DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow rdrCompany
                        = (DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow)tblCompany.Rows[0];

                    // Only a billing model of 3 sends the caller's frequency to the query; every
                    // other model sends 0, so vlngenmPriceListFrequency has no effect for them.
                    // For example, model 3 with frequency 2 and quantity 15 queries (company, 2,
                    // 15), while model 1 with the same input queries (company, 0, 15).
                    // vdblQuantity is passed unchanged in both branches.
                    if (rdrCompany.lngenmBillingModel == 3)
                    {
                        //B. Creche - A price list for each person and frequency
                        blnFunctionOk = clsDALPriceListBand.SelectPriceListBandByFrequencyAndQuantity(vlngFKCompany, vlngenmPriceListFrequency,
                            vdblQuantity, ref rdtPriceListBand);
                    }
                    else
                    {
                        //A. Website Owners and C. MI schools
                        blnFunctionOk = clsDALPriceListBand.SelectPriceListBandByFrequencyAndQuantity(vlngFKCompany, 0,
                            vdblQuantity, ref rdtPriceListBand);
                    }
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }
    }
}
