#region Namespaces

using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

using QUAVOLIX;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX.Datasets.Standard;

using DraleRix;
using DraleRix.Generic.Constants;
using DraleRix.Generic.Enums;
using DraleRix.Invoicing;
using DraleRix.Invoicing.Enums;
using DraleRix.Payroll;
using DraleRix.Payroll.Enums;

using System.Windows.Forms;
using SH = DraleRix.Generic;
#endregion

namespace OBROTOR
{
    public class clsInvoice
    {

        #region Select Methods

        /// <summary>
        /// This function will retrieve a row from the data table
        /// This function will return False if a single row is not returned
        /// </summary>
        /// <param name="vintPK"> takes the key value to select the data for
        /// Invoice
        /// <param name="rdtInvoice"> returns the Invoice data row
        /// <returns></returns>
        public bool GetInvoiceRow(int vintPK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                // The return value comes straight from the data layer.
                blnSuccess = objDAL.SelectRow(vintPK, ref rdtInvoice);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function will all rows from the Invoice table
        /// Invite functionality - will return False if no rows are returned
        /// </summary>
        /// <param name="rdtInvoice"> returns the Invoice data table
        /// <returns></returns>
        public bool GetInvoiceRows(ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectRows(ref rdtInvoice);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function will retrieve all rows from the data table using a
        /// foreign key
        /// Invoice
        /// </summary>
        /// <param name="vintFK"> takes the foreign key value to select the data for
        /// <param name="rdtInvoice"> returns the Invoice data row
        /// <returns></returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectByFKCompany(vintFK, ref rdtInvoice);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        #endregion

        #region Delete Methods
        /// <summary>
        /// This method will delete a row from the data table
        /// Invoice
        /// </summary>
        /// <param name="vintPK"> takes the PK of the row to delete
        /// <returns></returns>
        public bool DeleteInvoiceRow(int vintPK)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will delete all rows from the data table
        /// Invoice
        /// <returns></returns>
        public bool DeleteInvoiceRows()
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        #endregion

        #region Save Methods

        /// <summary>
        /// This method will start an insert process for a row in the data table
        /// Invoice
        /// </summary>
        /// <param name="vdrInvoice"> Invoice data row
        /// <param name="rintPKRowJustInserted"> int
        /// <param name="rlsBLLMessage"> List of BLLMessages)
        /// <returns></returns>
        public bool InsertRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();
            clsInvoiceValidate objValidate = new clsInvoiceValidate();

            try
            {
                // Validation runs first. A failure returns false with messages, and nothing is
                // written.
                if (objValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.InsertRow(vdrInvoice, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// This method will start an insert process for a row in the data table
        /// Invoice, passing a connection and a transaction
        /// </summary>
        /// <param name="vdrInvoice"> Invoice data row
        /// <param name="rintPKRowJustInserted"> int
        /// <param name="rlsBLLMessage"> List of BLLMessages)
        /// <param name="rcnn"> SqlConnection
        /// <param name="rtrn"> SqlTransaction
        /// <returns></returns>
        public bool InsertRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();
            clsInvoiceValidate objValidate = new clsInvoiceValidate();

            try
            {
                if (objValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.InsertRow(vdrInvoice, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// This method will start an update process for a row in the data table
        /// Invoice
        /// </summary>
        /// <param name="vdrInvoice"> Invoice
        /// <param name="rlsBLLMessage"> List of BLLMessages)
        /// <returns></returns>
        public bool UpdateRow(dstInvoice.tblInvoiceRow vdrInvoice, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();
            clsInvoiceValidate objValidate = new clsInvoiceValidate();

            try
            {
                if (objValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.UpdateRow(vdrInvoice);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// This method will start an update process for a row in the data table
        /// Invoice
        /// </summary>
        /// <param name="vdrInvoice"> Invoice
        /// <param name="rlsBLLMessage"> List of BLLMessages)
        /// <param name="rcnn"> SqlConnection
        /// <param name="rtrn"> SqlTransaction
        /// <returns></returns>
        public bool UpdateRow(dstInvoice.tblInvoiceRow vdrInvoice, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();
            clsInvoiceValidate objValidate = new clsInvoiceValidate();

            try
            {
                if (objValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.UpdateRow(vdrInvoice, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// This method will start a save process for a row in the data table
        /// Invoice
        /// </summary>
        /// <param name="vdrInvoice"> Invoice row to save
        /// <param name="rintPKRowJustInserted"> int
        /// <param name="rlsBLLMessage"> List of BLLMessages)
        /// <returns></returns>
        public bool SaveRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();
            clsInvoiceValidate objValidate = new clsInvoiceValidate();

            try
            {
                // A positive key means an existing row, which is updated. Zero or a negative key
                // means a new row, which is inserted.
                if (objValidate.ValidateInvoice(vdrInvoice, ref rlsBLLMessage))
                {
                    if (vdrInvoice.lngPKInvoice > 0)
                    {
                        blnSuccess = objDAL.UpdateRow(vdrInvoice);
                    }
                    else
                    {
                        blnSuccess = objDAL.InsertRow(vdrInvoice, ref rintPKRowJustInserted);
                    }
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will start a save process for a row in the data table
        /// Invoice
        /// </summary>
        /// <param name="vdrInvoice"> Invoice row to save
        /// <param name="rintPKRowJustInserted"> int
        /// <param name="rlsBLLMessage"> List of BLLMessages)
        /// <param name="rcnn"> SqlConnection
        /// <param name="rtrn"> SqlTransaction
        /// <returns></returns>
        public bool SaveRow(dstInvoice.tblInvoiceRow vdrInvoice, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                // This overload does not validate the row before writing, unlike the one without a
                // transaction.
                if (vdrInvoice.lngPKInvoice > 0)
                {
                    blnSuccess = objDAL.UpdateRow(vdrInvoice, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDAL.InsertRow(vdrInvoice, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion

        #region Invoicing Methods

        /// <summary>
        /// Determines the current VAT Rate and assigns it to the passed variable.
        /// </summary>
        /// <param name="vdblVATRate">Percentage VAT Rate.</param>
        /// <returns>True if rate was successfully determined.</returns>
        public bool GetCurrentVATRate(DateTime vdtmInvoiceDate, ref double rdblVATRate)
        {
            bool blnSuccess = true;

            try
            {
                //If the invoice date falls between 2008-12-01 and 2009-12-31, use 15%...
                if (vdtmInvoiceDate >= new DateTime(2008, 12, 1) && vdtmInvoiceDate < new DateTime(2010, 1, 1))
                {
                    rdblVATRate = 15;
                }
                //Else if the invoice date falls between 2010-01-01 and 2011-01-03, use 17.5%...
                else if (vdtmInvoiceDate >= new DateTime(2010, 1, 1) && vdtmInvoiceDate < new DateTime(2011, 1, 4))
                {
                    rdblVATRate = 17.5;
                }
                //Else if the invoice date falls on or after 2011-01-04, use 20%...
                else if (vdtmInvoiceDate >= new DateTime(2011, 1, 4))
                {
                    rdblVATRate = 20;
                }
                //Default to zero...
                else
                {
                    rdblVATRate = 0;

                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Obtains a distinct list of possible statuses, ordered by section (Sage, Encore and Other)
        /// </summary>
        /// <param name="vobjPagingFilters">Typically contains just the PageIsDirty property, need not be passed in... we ignore this.</param>
        /// <param name="rdtInvoiceStatus">Our resulting list of statuses.</param>
        /// <returns>True if all went well.</returns>
        public bool GetCompanyInvoiceStatusBySection(clsDALFilters vobjPagingFilters, ref dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable rdtInvoiceStatus)
        {
            //Create flag...
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectCompanyInvoiceStatusBySection(vobjPagingFilters, ref rdtInvoiceStatus);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will get the latest record from the data table
        /// InvoiceDataTable
        /// </summary>
        /// <param name="rdtInvoice"> InvoiceDataTable returned data
        /// <returns>Overall success/failure</returns>
        public bool GetInvoiceLatestRecord(ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelecInvoiceLatestRecord(ref rdtInvoice);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will get the latest record from the data table
        /// InvoiceDataTable
        /// </summary>
        /// <param name="rdtInvoice"> InvoiceDataTable returned data
        /// <returns>Overall success/failure</returns>
        public bool GetInvoiceLatestRecordByBureau(int vlngPKContactBureau, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelecInvoiceLatestRecordByBureau(vlngPKContactBureau, ref rdtInvoice);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will get the row that has the passed invoice number.
        ///   The search is done with LIKE and % on the tail to handle suffixes
        ///   if the user enters most of the invoice number
        /// </summary>
        /// <param name="strInvoiceNumber">InvoiceNumber to search for</param>
        /// <param name="rdtInvoice"> InvoiceDataTable returned data
        /// <returns>Overall success/failure</returns>
        public bool GetInvoiceByInvoiceNumber(string strInvoiceNumber, ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectInvoiceByInvoiceNumber(strInvoiceNumber, ref rdtInvoice);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will retrive the data for the invoice dasboard
        ///   based on the filter options provide
        /// </summary>
        /// <param name="rdtInvoiceDashboard">
        ///   InvoiceDashboardDataTable returned data
        /// </param>
        /// <returns>Overall success/failure</returns>
        public bool GetInvoiceDashboard(ref dstxInvoiceDashboard.vwInvoiceDashboardDataTable
                                                rdtInvoiceDashboard)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectInvoiceDashboard(ref rdtInvoiceDashboard);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will execute the download invoices search
        /// </summary>
        /// <param name="rdtInvoiceDistribution">
        ///   rdtInvoiceDistribution returned data
        /// </param>
        /// <returns>Overall success/failure</returns>
        public bool GetInvoiceDistribution(ref dstxInvoiceDistribution.vwInvoiceDistributionDataTable rdtInvoiceDistribution)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectInvoiceDistribution(ref rdtInvoiceDistribution);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will get the latest InvoiceNumber from the data table
        /// Invoice
        /// </summary>
        /// <param name="rstrInvoiceNumber"> string
        /// <returns>Overall success/failure</returns>
        public bool GetLatestInvoiceNumberByBureau(int vlngPKContactBureau, ref string rstrInvoiceNumber)
        {
            bool blnSuccess = true;

            dstInvoice.tblInvoiceDataTable dtLatestInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (GetInvoiceLatestRecordByBureau(vlngPKContactBureau, ref dtLatestInvoice))
                {
                    // Taking Rows[0] relies on the lookup returning true only when at least one
                    // row came back.
                    dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtLatestInvoice.Rows[0];
                    rstrInvoiceNumber = drInvoice.strInvoiceNumber;
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Takes the latest invoice number and figures out the next number in its place.
        /// </summary>
        /// <param name="rstrInvoiceNumber">Invoice Number to return.</param>
        /// <returns>True if the invoice number was successfully determined.</returns>
        public bool GetNextInvoiceNumberByBureau(int vlngPKContactBureau, ref string rstrInvoiceNumber)
        {
            bool blnSuccess = true;

            string strInvoiceNumber = "";
            int lngInvoiceNumber;

            clsContact objContact = new clsContact();
            dstContact.tblContactDataTable dtContact = new dstContact.tblContactDataTable();

            try
            {
                //Get our latest invoice number...
                if (GetLatestInvoiceNumberByBureau(vlngPKContactBureau, ref strInvoiceNumber))
                {
                    //Ensures numeric conversion is possible, ...
                    if (SH.clsMath.IsNumber(strInvoiceNumber))
                    {
                        //Set our int...
                        lngInvoiceNumber = Convert.ToInt32(strInvoiceNumber);

                        //Check the seed...
                        if (vlngPKContactBureau > 0)
                        {
                            if (objContact.GetContactRow(vlngPKContactBureau, ref dtContact))
                            {
                                dstContact.tblContactRow drContact = (dstContact.tblContactRow)dtContact.Rows[0];
                                // A stored seed larger than the latest invoice number wins, so
                                // numbering continues from the seed rather than from the last
                                // invoice. A seed at or below the latest number has no effect.
                                if (drContact.lngInvoiceNumberSeed > lngInvoiceNumber)
                                {
                                    lngInvoiceNumber = drContact.lngInvoiceNumberSeed;
                                }
                            }

                        }

                        //Increment...
                        lngInvoiceNumber += 1;

                        //Videlicit...
                        rstrInvoiceNumber = lngInvoiceNumber.ToString("D" + strInvoiceNumber.Length);
                    }
                }
                //Handle seed option...
                else if (vlngPKContactBureau > 0)
                {
                    if (objContact.GetContactRow(vlngPKContactBureau, ref dtContact))
                    {
                        dstContact.tblContactRow drContact = (dstContact.tblContactRow)dtContact.Rows[0];

                        //Set our int...
                        lngInvoiceNumber = drContact.lngInvoiceNumberSeed;

                        //Increment...
                        lngInvoiceNumber += 1;

                        //Videlicit...
                        rstrInvoiceNumber = lngInvoiceNumber.ToString("D" + strInvoiceNumber.Length);
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Determines the current Payment Due Date and assigns it to the passed variable.
        /// </summary>
        /// <param name="vdtmInvoiceDate">Current invoice date.</param>
        /// <param name="vintPaymentDueDays">Payment due day count.</param>
        /// <param name="rdtmPaymentDueDate">Resulting payment due date.</param>
        /// <returns>True if rate was successfully determined.</returns>
        public bool GetPaymentDueDate(DateTime vdtmInvoiceDate, int vintPaymentDueDays, ref DateTime rdtmPaymentDueDate)
        {
            bool blnSuccess = true;

            try
            {
                // Negative day counts give a due date earlier than the invoice date.
                rdtmPaymentDueDate = vdtmInvoiceDate.AddDays(vintPaymentDueDays);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Obtains a list of the most popular price lists and their totals.
        /// </summary>
        /// <param name="rdtInvoicePriceListMostPopular">DataTable returned.</param>
        /// <returns>True if all went to plan.</returns>
        public bool GetMostPopularPriceList(ref dstxInvoicePriceListMostPopular.spxSelectInvoicePriceListMostPopularDataTable rdtInvoicePriceListMostPopular)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectMostPopularPriceList(ref rdtInvoicePriceListMostPopular);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Obtains a count of pay records for each frequency on the basis of the
        ///   last invoice date. Should be once for each invoice for a company.
        /// </summary>
        /// <param name="vdtmInvoiceDate">Base invoice date.</param>
        /// <param name="vintFKCompany"></param>
        /// <param name="rdtInvoicePayRecordCount">DataTable returned.</param>
        /// <returns>True if all went to plan.</returns>
        public bool GetNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod(DateTime vdtmInvoiceDate, int vintFKCompany, ref dstxInvoicePayRecordCount.spxSelectInvoicePayRecordCountDataTable rdtInvoicePayRecordCount)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                // The date is moved to 23:59:59 on the same day, so that pay records timed later
                // on the invoice day still fall inside the period. For example, 14:30 on a given
                // day becomes 23:59:59 on that day.
                vdtmInvoiceDate = vdtmInvoiceDate.Date.Add(new TimeSpan(23, 59, 59));
                

                blnSuccess = objDAL.SelectNumberOfPayslipsForFrequencyByCompanyAndInvoicePeriod(vdtmInvoiceDate, vintFKCompany, ref rdtInvoicePayRecordCount);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Obtains a count of pay records for each frequency on the basis of the
        ///   last invoice date. Should be once for each invoice for a company.
        /// </summary>
        /// <param name="vdtmLastInvoiceDate">Last invoice date.</param>
        /// <param name="vlngFKLUInvoiceFrequnecy">Invoice Frequency</param>
        /// <param name="rdtmNextInvoiceDate">Next Invoice date.</param>
        /// <returns>True if all went to plan.</returns>
        public bool GetCompanyNextInvoiceDate(DateTime vdtmLastInvoiceDate, int vlngFKLUInvoiceFrequnecy, ref DateTime rdtmNextInvoiceDate)
        {
            bool blnSuccess = true;
          

            clsLUPayFrequency objLUPayFreq = new clsLUPayFrequency();
            PayFrequency enmInvoiceFreq = PayFrequency.None;
                        
            try
            {
                // Both a frequency key and a real last invoice date are required. A date equal to
                // the column default counts as "never invoiced", and the method returns false
                // without touching the output date.
                if (vlngFKLUInvoiceFrequnecy > 0 && vdtmLastInvoiceDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (objLUPayFreq.GetEnumFromPK(ref enmInvoiceFreq, vlngFKLUInvoiceFrequnecy))
                    {
                        // A frequency with no case here leaves rdtmNextInvoiceDate as passed in,
                        // and the method still returns true.
                        switch (enmInvoiceFreq)
                        {
                            // AddDays is used for week-based frequencies so that they stay an
                            // exact number of days apart. Month-based frequencies use AddMonths,
                            // which clamps to the month end. For example, the 31st plus one month
                            // lands on the 30th or on the last day of February.
                            case PayFrequency.TwoWeekly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddDays(14);
                                break;

                            case PayFrequency.FourWeekly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddDays(28);
                                break;

                            case PayFrequency.Annually:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddYears(1);
                                break;

                            case PayFrequency.HalfYearly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddMonths(6);
                                break;

                            case PayFrequency.Monthly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddMonths(1);
                                break;

                            case PayFrequency.Quarterly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddMonths(3);
                                break;

                            case PayFrequency.Weekly:
                                rdtmNextInvoiceDate = vdtmLastInvoiceDate.AddDays(7);
                                break;
                        }
                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    blnSuccess = false;
                }
                
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will set the InvoiceStatus to be Approved for the invoice that has the passed PK
        /// </summary>
        /// <param name="vlngFKInvoice">PK of the invoice to set to approved</param>
        /// <param name="vlngFKUser">FK of the user that is approving the invoice</param>
        /// <param name="vdtmApproved">DateTime that the invoice was approved (sent to our partner in our case)</param>
        /// <returns>
        ///   true if the invoice was successfully marked as approved.
        ///   false if not.
        /// </returns>
        public bool SetInvoiceStatusToApproved(int vlngFKInvoice, int vlngFKUser, DateTime vdtmApproved, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            int lintPKInvoice = 0;

            clsInvoiceValidate objInvoiceValidation = new clsInvoiceValidate();
            clsInvoice objInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();            

            try
            {
                // The status changes only after validation passes. Validation messages are added
                // to the caller's list.
                if (objInvoiceValidation.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmApproved, rlsBLLMessage))
                {
                    if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                    {
                        //The Invoice has been located, set the InvoiceStatus to Approved...
                        dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];
                        drInvoice.lngFKUserApproved = vlngFKUser;
                        drInvoice.dtmApproved = vdtmApproved;
                        drInvoice.lngenmStatus = (int)InvoiceStatus.Approved;

                        //Update the invoice row with the approved details...
                        blnSuccess = objInvoice.SaveRow(drInvoice, ref lintPKInvoice, ref rlsBLLMessage);
                    }
                    else
                    {
                        blnSuccess = false;
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will set the InvoiceStatus to be Sent for the invoice that has the passed PK
        /// </summary>
        /// <param name="vlngFKInvoice">PK of the invoice to set to Sent</param>
        /// <param name="vlngFKUser">FK of the user that is setting the invoice to Sent</param>
        /// <param name="vdtmSent">DateTime that the invoice was sent</param>
        /// <returns>
        ///   true if the invoice was successfully marked as sent.
        ///   false if not.
        /// </returns>
        public bool SetInvoiceStatusToSent(int vlngFKInvoice, int vlngFKUser, DateTime vdtmSent, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            int lintPKInvoice = 0;

            clsInvoiceValidate objInvoiceValidation = new clsInvoiceValidate();
            clsInvoice objInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (objInvoiceValidation.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmSent, rlsBLLMessage))
                {
                    if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                    {
                        //The Invoice has been located, set the InvoiceStatus to Sent...
                        dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];
                        drInvoice.lngFKUserSent = vlngFKUser;
                        drInvoice.dtmDateSent = vdtmSent;
                        drInvoice.lngenmStatus = (int)InvoiceStatus.Sent;

                        //Update the invoice row with the sent details...
                        blnSuccess = objInvoice.SaveRow(drInvoice, ref lintPKInvoice, ref rlsBLLMessage);
                    }
                    else
                    {
                        blnSuccess = false;
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Method to mark that the invoice is in generated status
        /// </summary>
        /// <param name="vlngFKInvoice">PK of the invoice to set to generated</param>
        /// <returns>
        ///   true if the invoice was successfully marked as generated.
        ///   false if not.
        /// </returns>
        public bool SetInvoiceStatusToGenerated(int vlngFKInvoice, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            int lintPKInvoice = 0;

            clsInvoiceValidate objInvoiceValidation = new clsInvoiceValidate();
            clsInvoice objInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                // This status change skips validation and records no user or time.
                if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                {
                    //The Invoice has been located, set the InvoiceStatus to Generated...
                    dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];                    

                      drInvoice.lngenmStatus = (int)InvoiceStatus.Generated;

                    //Update the invoice row with the generated status...
                    objInvoice.SaveRow(drInvoice, ref lintPKInvoice, ref rlsBLLMessage);
                }
            
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will set the InvoiceStatus to be Cancelled for the invoice that has the passed PK
        /// </summary>
        /// <param name="vlngFKInvoice">PK of the invoice to set to Cancelled</param>
        /// <param name="vlngFKUser">FK of the user that is cancelling the invoice</param>
        /// <param name="vdtmCancelled">DateTime that the invoice was cancelled</param>
        /// <returns>
        ///   true if the invoice was successfully marked as cancelled.
        ///   false if not.
        /// </returns>
        public bool SetInvoiceStatusToCancelled(int vlngFKInvoice, int vlngFKUser, DateTime vdtmCancelled, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            int lintPKInvoice = 0;

            clsInvoiceValidate objInvoiceValidation = new clsInvoiceValidate();
            clsInvoice objInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (objInvoiceValidation.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmCancelled, rlsBLLMessage))
                {
                    if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                    {
                        //The Invoice has been located, set the InvoiceStatus to Cancelled...
                        dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];
                        drInvoice.lngFKUserCancelled = vlngFKUser;
                        drInvoice.dtmCancelled = vdtmCancelled;
                        drInvoice.lngenmStatus = (int)InvoiceStatus.Cancelled;

                        //Update the invoice row with the Cancelled details...
                        objInvoice.SaveRow(drInvoice, ref lintPKInvoice, ref rlsBLLMessage);
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will set the InvoiceStatus to be Credited for the invoice that has the passed PK
        /// </summary>
        /// <param name="vlngFKInvoice">PK of the invoice to set to Credited</param>
        /// <param name="vlngFKUser">FK of the user that is creditling the invoice</param>
        /// <param name="vdtmCancelled">DateTime that the invoice was credited</param>
        /// <returns>
        ///   true if the invoice was successfully marked as credited.
        ///   false if not.
        /// </returns>
        public bool SetInvoiceStatusToCredited(int vlngFKInvoice, int vlngFKUser, DateTime vdtmCancelled, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            int lintPKInvoice = 0;

            clsInvoiceValidate objInvoiceValidation = new clsInvoiceValidate();
            clsInvoice objInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (objInvoiceValidation.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmCancelled, rlsBLLMessage))
                {
                    if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                    {
                        //The Invoice has been located, set the InvoiceStatus to Credited...
                        dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];
                        // Credit uses the cancelled user and date fields. No separate credited
                        // fields are set.
                        drInvoice.lngFKUserCancelled = vlngFKUser;
                        drInvoice.dtmCancelled = vdtmCancelled;
                        drInvoice.lngenmStatus = (int)InvoiceStatus.Credited;

                        //Update the invoice row with the Credited details...
                        objInvoice.SaveRow(drInvoice, ref lintPKInvoice, ref rlsBLLMessage);
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will set the InvoiceStatus to be Paid for the invoice that has the passed PK
        /// </summary>
        /// <param name="vlngFKInvoice">PK of the invoice to set to Paid</param>
        /// <param name="vlngFKUser">FK of the user that has set the invoice to Paid</param>
        /// <param name="vdtmPaid">DateTime that the invoice was paid</param>
        /// <returns>
        ///   true if the invoice was successfully marked as Paid.
        ///   false if not.
        /// </returns>
        public bool SetInvoiceStatusToPaid(int vlngFKInvoice, int vlngFKUser, DateTime vdtmPaid, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            int lintPKInvoice = 0;

            clsInvoiceValidate objInvoiceValidation = new clsInvoiceValidate();
            clsInvoice objInvoice = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();

            try
            {
                if (objInvoiceValidation.ValidateInvoiceStatusChange(vlngFKInvoice, vlngFKUser, vdtmPaid, rlsBLLMessage))
                {
                    if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                    {
                        //The Invoice has been located, set the InvoiceStatus to Paid...
                        dstInvoice.tblInvoiceRow drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];
                        drInvoice.lngFKUserPaid = vlngFKUser;
                        drInvoice.dtmPaid = vdtmPaid;
                        drInvoice.lngenmStatus = (int)InvoiceStatus.Paid;

                        //Update the invoice row with the Paid details...
                        blnSuccess = objInvoice.SaveRow(drInvoice, ref lintPKInvoice, ref rlsBLLMessage);
                    }
                    else
                    {
                        blnSuccess = false;
                    }

                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will loop through the rows of the dataset and move any regular 
        ///   charers with for the passed company and insert an invoice item for them
        /// </summary>
        /// <param name="vintFKCompany">The FK of the company to get regular charges for</param>
        /// <param name="vintFKInvoice">The FK of the invoice to save the companys regular charges for</param>
        /// <param name="vintQuantity">The number of employees on the pay roll - to be used if Amount is not passed</param>
        /// <param name="rlsBLLMessage">List of BLLMessages</param>
        /// <returns></returns>
        public bool SaveCompanyRegularChargesForInvoice(int vintFKCompany, int vintFKInvoice, int vintQuantity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsCompanyRegularCharge objCompanyCharge = new clsCompanyRegularCharge();
            dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable dtCompanyCharge = new dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable();
            clsInvoiceItem objInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            // A fresh row object is made for each charge, so no fields carry over between
            // charges.
            dstInvoiceItem.tblInvoiceItemRow drInvoiceItem = (dstInvoiceItem.tblInvoiceItemRow)dtInvoiceItem.NewRow();

            int lintPKInvoiceItem = 0;

            double dblQuantity = 0;

            try
            {
                //Call the search routine for company regular charges for this company
                if (objCompanyCharge.GetCompanyRegularChargesByCompany(vintFKCompany, ref dtCompanyCharge))
                {
                    //loop through the datatable
                    foreach (dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyRow drCompanyCharge in dtCompanyCharge)
                    {
                        drInvoiceItem = (dstInvoiceItem.tblInvoiceItemRow)dtInvoiceItem.NewRow();

                        // Fixed-price charges copy the amount straight to the subtotal, with no
                        // quantity or rate.
                        if (drCompanyCharge.lngenmAmountType == (int)AmountType.FixedPrice)
                        {
                            drInvoiceItem.dblAmount = drCompanyCharge.dblAmount;
                            drInvoiceItem.dblSubTotal = drCompanyCharge.dblAmount;
                            drInvoiceItem.lngenmAmountType = (int)AmountType.FixedPrice;
                        }
                        else
                        {
                            // For quantity-based charges a zero amount means "use the payroll
                            // headcount". A non-zero amount is taken as the quantity. For example,
                            // an amount of 0, 12 employees and a rate of 1.50 give a subtotal of
                            // 18.00.
                            if (drCompanyCharge.dblAmount == 0)
                            {
                                dblQuantity = vintQuantity;
                            }
                            else
                            {
                                dblQuantity = drCompanyCharge.dblAmount;
                            }

                            drInvoiceItem.dblQuantity = dblQuantity;
                            drInvoiceItem.dblRate = drCompanyCharge.dblRate;
                            drInvoiceItem.dblSubTotal = dblQuantity * drCompanyCharge.dblRate;
                            drInvoiceItem.lngenmAmountType = drCompanyCharge.lngenmAmountType;
                        }

                        drInvoiceItem.lngFKInvoice = vintFKInvoice;
                        drInvoiceItem.strName = drCompanyCharge.strName;

                        //Save these to the Data Wall
                        blnSuccess = objInvoiceItem.SaveRow(drInvoiceItem, ref lintPKInvoiceItem, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Builds the regular-charge name for a frequency. This name is the key used to look up the
        /// charge for each frequency, so the exact wording matters. An unlisted frequency gets the
        /// bare "Payroll Processing".
        /// </summary>
        internal string GetPayrollProcessingChargeName(PayFrequency venmPayFrequency)
        {
            string strPayrollProcessingChargeName = "Payroll Processing";

            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.TwoWeekly:
                        strPayrollProcessingChargeName += " (Two Weekly)";
                        break;

                    case PayFrequency.FourWeekly:
                        strPayrollProcessingChargeName += " (Four Weekly)";
                        break;

                    case PayFrequency.Annually:
                        strPayrollProcessingChargeName += " (Annual)";
                        break;

                    case PayFrequency.HalfYearly:
                        strPayrollProcessingChargeName += " (Half Yearly)";
                        break;

                    case PayFrequency.Monthly:
                        strPayrollProcessingChargeName += " (Monthly)";
                        break;

                    case PayFrequency.Quarterly:
                        strPayrollProcessingChargeName += " (Quarterly)";
                        break;

                    case PayFrequency.Weekly:
                        strPayrollProcessingChargeName += " (Weekly)";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPayrollProcessingChargeName;
        }


        /// <summary>
        /// Saves a company payroll service charge to the given invoice.
        /// </summary>
        /// <param name="venmPayFrequency">Payroll frequency broken down into numerics.</param>
        /// <param name="vintFKInvoice">Invoice identifier for linkage.</param>
        /// <param name="rlsBLLMessage">List of BLL errors.</param>
        /// <returns>Overall success.</returns>
        public bool SavePayrollProcessingCharge(int vlngFKCompany, PayFrequency venmPayFrequency, double vdblQuantity, int vintFKInvoice, int vintPeriodNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            string strName = "";

            clsInvoice objInvoice = new clsInvoice();
            clsLURegularCharge objLURegularCharge = new clsLURegularCharge();
            clsInvoiceItem objInvoiceItem = new clsInvoiceItem();
            clsCompanyRegularCharge objCompanyRegularCharge = new clsCompanyRegularCharge();
            clsPriceListBand objPriceListBand = new clsPriceListBand();

            dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();
            dstInvoiceItem.tblInvoiceItemRow drInvoiceItem = (dstInvoiceItem.tblInvoiceItemRow)dtInvoiceItem.NewRow();

            dstLURegularCharge.tblLURegularChargeDataTable dtLURegularCharge = new dstLURegularCharge.tblLURegularChargeDataTable();
            dstLURegularCharge.tblLURegularChargeRow drLURegularCharge;


            dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable dtCompanyRegularCharge = new dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable();
            dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameRow drCompanyRegularCharge;

            dstPriceListBand.tblPriceListBandDataTable dtPriceListBand = new dstPriceListBand.tblPriceListBandDataTable();
            dstPriceListBand.tblPriceListBandRow drPriceListBand;


            int lintPKInvoiceItem = 0;


            try
            {
                // With no payroll charge lookup, or no matching price band, nothing is saved and
                // the method still returns true.
                if (objLURegularCharge.GetLURegularChargeBySystemID(Convert.ToInt32(RegularChargeSystemID.PayrollChrgeId), ref dtLURegularCharge))
                {
                    // The price band is looked up from the company, the frequency and the
                    // quantity. The band's value becomes the per-unit rate. For example, 25
                    // payslips at a band value of 2.00 give a subtotal of 50.00.
                    if (objPriceListBand.GetPriceListBandByFrequencyAndQuantity(vlngFKCompany, (int)venmPayFrequency, vdblQuantity, ref dtPriceListBand))
                    {
                        //The price band has been located, get the regular charge fields...
                        drPriceListBand = (dstPriceListBand.tblPriceListBandRow)dtPriceListBand.Rows[0];

                        drLURegularCharge = (dstLURegularCharge.tblLURegularChargeRow)dtLURegularCharge.Rows[0];
                        strName = drLURegularCharge.strName;


                        drInvoiceItem.dblRate = drPriceListBand.dblValue;
                        drInvoiceItem.dblQuantity = vdblQuantity;
                        drInvoiceItem.dblSubTotal = vdblQuantity * drInvoiceItem.dblRate;
                        drInvoiceItem.lngFKInvoice = vintFKInvoice;
                        // The item name carries the frequency and the period number, for example
                        // "<charge name> - Month 3", so that each period's charge can be told
                        // apart on the invoice.
                        drInvoiceItem.strName = this.CreateInvoiceItemName(strName, vintPeriodNumber, venmPayFrequency);
                        drInvoiceItem.lngenmAmountType = (int)AmountType.Quantity;
                        drInvoiceItem.blnDiscountable = drLURegularCharge.blnDiscountable;

                        //Save it...
                        blnSuccess = objInvoiceItem.SaveRow(drInvoiceItem, ref lintPKInvoiceItem, ref rlsBLLMessage);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        public bool DeleteInvoiceItemRowsByFKInvoiceAndAmountType(int vintFK, SH.Enums.AmountType vintAmountType)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                // Deletes only the items on this invoice that have the given amount type. This
                // lets charges of one kind be regenerated.
                blnSuccess = objDAL.DeleteInvoiceItemByFKInvoiceAndAmountType(vintFK, vintAmountType);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Ensures each pay frequency the company uses has a named payroll processing regular
        /// charge.
        /// </summary>
        public bool CreateRegularInvoiceChargesForCompany(int vlngPKCompany)
        {
            bool blnSuccess = true;

            string lstrPayrollProcessing = "";

            // Set the default value
            PayFrequency venmPayFrequency = PayFrequency.Monthly;


            dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable dtCompanyPayFrequencyCount = new dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable();
            dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable dtCompanyRegularCharges = new dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable();
            
            clsLURegularCharge objLURegularCharge = new clsLURegularCharge();
            clsPayFrequency objPayFrequency = new clsPayFrequency();
            clsCompanyRegularCharge objCompanyRegularCharge = new clsCompanyRegularCharge();

            try
            {
                if (GetCompanyPayFrequencyCount(vlngPKCompany, ref dtCompanyPayFrequencyCount))
                {
                    dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountRow drCompanyPayFrequencyCount;

                    foreach (dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountRow row in dtCompanyPayFrequencyCount.Rows)
                    {
                        drCompanyPayFrequencyCount = row;

                        // The description is parsed into the enum. When parsing fails the
                        // frequency counts as failed, and this frequency is skipped.
                        if (objPayFrequency.GetPayFrequencyEnumFromDescription(drCompanyPayFrequencyCount.strPayFrequency, true, ref venmPayFrequency))
                        {
                            lstrPayrollProcessing = GetPayrollProcessingChargeName(venmPayFrequency);

                            // A charge is created only when none exists yet under the
                            // frequency-specific name. This keeps one payroll processing charge
                            // per frequency per company.
                            if (!objCompanyRegularCharge.GetCompanyRegularChargesByCompanyAndName(vlngPKCompany, lstrPayrollProcessing, ref dtCompanyRegularCharges))
                            {
                                blnSuccess = objCompanyRegularCharge.CreateRegularChargeForPayrollService(vlngPKCompany, lstrPayrollProcessing);
                            }
                            else
                            {
                                // An existing charge sets the result to false, but the loop
                                // continues. Only the last frequency's outcome is returned.
                                blnSuccess = false;
                            }
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                }
                else
                {
                    blnSuccess = false;
                }
                
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Constructs a payroll service invoice item name based on the pay frequency and period.
        /// </summary>
        /// <param name="vstrChargeName">Charge name.</param>
        /// <param name="vintPeriodNumber">Pay period number that the pay frequency relates to.</param>
        /// <param name="venmPayFrequency">Pay frequency.</param>
        /// <returns>Constructed charge name string.</returns>
        internal string CreateInvoiceItemName(string vstrChargeName, int vintPeriodNumber, PayFrequency venmPayFrequency)
        {
            string strName = "";

            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.TwoWeekly:
                        strName = vstrChargeName + " - Two Weekly " + vintPeriodNumber;
                        break;

                    case PayFrequency.FourWeekly:
                        strName = vstrChargeName + " - Four Weekly " + vintPeriodNumber;
                        break;

                    case PayFrequency.Annually:
                        strName = vstrChargeName + " - Annual " + vintPeriodNumber;
                        break;

                    case PayFrequency.HalfYearly:
                        strName = vstrChargeName + " - Half Yearly " + vintPeriodNumber;
                        break;

                    case PayFrequency.Monthly:
                        strName = vstrChargeName + " - Month " + vintPeriodNumber;
                        break;

                    case PayFrequency.Quarterly:
                        strName = vstrChargeName + " - Quarter " + vintPeriodNumber;
                        break;

                    case PayFrequency.Weekly:
                        strName = vstrChargeName + " - Week " + vintPeriodNumber;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strName;
        }

        /// <summary>
        /// Method to copy an invoice to a credited invoice with it's invoice items
        /// </summary>
        /// <param name="vlngPKInvoice">The invoice to copy from</param>
        /// <param name="rlngPKCreditedInvoice">The new credited invoice PK</param>
        /// <param name="rlsBLLMessage">List of BLLMessages</param>
        /// <returns></returns>
        public bool CopyInvoiceToCreditedInvoice(int vlngPKInvoice, ref int rlngPKCreditedInvoice, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            int intPKCreditedInvoiceItem = 0;
            string newInvoiceNumber = "";

            clsInvoice objInvoice = new clsInvoice();
            clsInvoiceItem objInvoiceItem = new clsInvoiceItem();
            clsCompany objCompany = new clsCompany();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drInvoice;

            dstInvoice.tblInvoiceDataTable dtCreditedInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drCreditedInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.NewRow();
            dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();            
            dstInvoiceItem.tblInvoiceItemRow drInvoiceItem;
            dstInvoiceItem.tblInvoiceItemRow drCreditedInvoiceItem = (dstInvoiceItem.tblInvoiceItemRow)dtInvoiceItem.NewRow();

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                //First up get all the previous invoice data...
                if(objInvoice.GetInvoiceRow(vlngPKInvoice, ref dtInvoice))
                {
                    drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];

                    //Call to the company so we can get an up to date invoice number...
                    if (objCompany.GetCompanyRow(drInvoice.lngFKCompany,ref dtCompany))
                    {
                        dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                        //Set all the info...
                        drCreditedInvoice.dblDiscountAmount = drInvoice.dblDiscountAmount * -1;
                        drCreditedInvoice.dblTotalGross = drInvoice.dblTotalGross * -1;
                        drCreditedInvoice.dblTotalNet = drInvoice.dblTotalNet * -1;
                        drCreditedInvoice.dblVAT = drInvoice.dblVAT * -1;
                        drCreditedInvoice.dblVATRate = drInvoice.dblVATRate * -1;
                        // Marking the row as a credit type with credit-note status keeps it apart
                        // from normal invoices in status filters and exports.
                        drCreditedInvoice.lngenmInvoiceType = (int)InvoiceType.Credit;
                        drCreditedInvoice.lngenmStatus = (int)InvoiceStatus.CreditNote;
                        drCreditedInvoice.strInvoicePrefix = drInvoice.strInvoicePrefix;
                        drCreditedInvoice.strInvoiceSuffix = drInvoice.strInvoiceSuffix;
                        
                        drCreditedInvoice.strInvoiceMessage = drInvoice.strInvoiceMessage;


                        // The credited number stores the full prefix, number and suffix of the
                        // original, so that the credit note can be traced back to it.
                        drCreditedInvoice.strCreditedInvoiceNumber = drInvoice.strInvoicePrefix + drInvoice.strInvoiceNumber + drInvoice.strInvoiceSuffix;

                        drCreditedInvoice.lngFKCompany = drInvoice.lngFKCompany;

                        //Set the new invoice number...
                        if (objInvoice.GetNextInvoiceNumberByBureau(drCompany.lngFKContactBureau, ref newInvoiceNumber))
                        {
                            drCreditedInvoice.strInvoiceNumber = newInvoiceNumber;
                        }
                        else
                        {
                            // When no next number can be worked out, "001" is used as the starting
                            // number.
                            drCreditedInvoice.strInvoiceNumber = "001";
                        }


                        // Items are copied only after the header saves, because they need the new
                        // invoice key as their foreign key.
                        if (objInvoice.SaveRow(drCreditedInvoice, ref rlngPKCreditedInvoice, ref rlsBLLMessage))
                        {
                            
                            //Now run along the items table and do the same for the Credited invoice...
                            if (objInvoiceItem.GetRowsByFKInvoice(vlngPKInvoice, ref dtInvoiceItem))
                            {                                
                                foreach (dstInvoiceItem.tblInvoiceItemRow drII in dtInvoiceItem)
                                {
                                    // A fresh row is made on each pass, so no values carry over
                                    // between items.
                                    drCreditedInvoiceItem = (dstInvoiceItem.tblInvoiceItemRow)dtInvoiceItem.NewRow();

                                    if (ConvertInvoiceItemToCreditedInvoiceItem(drII, rlngPKCreditedInvoice, ref drCreditedInvoiceItem))
                                    {
                                        //Save it...
                                        blnSuccess = objInvoiceItem.SaveRow(drCreditedInvoiceItem, ref intPKCreditedInvoiceItem, ref rlsBLLMessage);
                                    }
                                    else
                                    {
                                        blnSuccess = false;
                                    }
                                }
                            }
                            else
                            {
                                blnSuccess = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Unable to locate invoice items.", clsEnum.enmMessageType.Critical));
                            } 
                        }
                        else
                        {
                            blnSuccess = false;
                        }
                    }
                    else
                    {
                        blnSuccess = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Unable to locate company.", clsEnum.enmMessageType.Critical));
                    }
                }
                else
                {
                    blnSuccess = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to locate invoice.", clsEnum.enmMessageType.Critical));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }
        
        /// <summary>
        /// Method converts an Invoice Item to a Credited Invoice item.
        /// </summary>
        /// <param name="drInvoiceItem">The original invoice item.</param>
        /// <param name="vlngPKCreditedInvoice">The FK of the new Credited invoice</param>
        /// <param name="drCreditedInvoiceItem">The new credited invoice item row.</param>
        /// <returns></returns>
        internal bool ConvertInvoiceItemToCreditedInvoiceItem(dstInvoiceItem.tblInvoiceItemRow drInvoiceItem, int vlngPKCreditedInvoice, ref dstInvoiceItem.tblInvoiceItemRow drCreditedInvoiceItem)
        {
            bool blnSuccess = true;
            try
            {
                // Convert ALL monetary amounts into negatives
                drCreditedInvoiceItem.dblRate = drInvoiceItem.dblRate * -1;
                // Quantities stay positive, so the negative rate alone makes each line negative.
                // For example, a quantity of 4 at -2.50 gives -10.00.
                drCreditedInvoiceItem.dblQuantity = drInvoiceItem.dblQuantity; // Number of items is not negative
                drCreditedInvoiceItem.dblAmount = drInvoiceItem.dblAmount * -1;
                drCreditedInvoiceItem.dblSubTotal = drInvoiceItem.dblSubTotal * -1;
                drCreditedInvoiceItem.dblVAT = drInvoiceItem.dblVAT * -1;

                // Copy the VAT Rate (positive only)
                drCreditedInvoiceItem.dblVATRate = drInvoiceItem.dblVATRate;

                // Copy other details
                drCreditedInvoiceItem.lngenmAmountType = drInvoiceItem.lngenmAmountType;
                drCreditedInvoiceItem.strName = drInvoiceItem.strName;

                // Set the FK on the Credited Invoice
                drCreditedInvoiceItem.lngFKInvoice = vlngPKCreditedInvoice;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }
        
        #endregion

        #region New Methods 11/07/2013

        /// <summary>
        /// Obtains a count of pay records for each pay frequency of the passed company.
        /// </summary>
        /// <param name="lngPKCompany">PK of the company.</param>
        /// <param name="rdtCompanyPayFrequencyCount">DataTable returned.</param>
        /// <returns>Overall success/failure</returns>
        public bool GetCompanyPayFrequencyCount(int lngPKCompany, ref dstxCompanyPayFrequencyCount.spxSelectCompanyPayFrequencyCountDataTable rdtCompanyPayFrequencyCount)
        {
            bool blnSuccess = true;

            clsDALInvoice objDAL = new clsDALInvoice();

            try
            {
                blnSuccess = objDAL.SelectCompanyPayFrequencyCount(lngPKCompany, ref rdtCompanyPayFrequencyCount);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion


        #region Export
        /// <summary>
        /// This method will execute the export Invoice export search, identifying
        ///   selected rows by using a List of DataGridViewRow
        /// </summary>
        /// <param name="vlsdgvrSelectedRows">
        ///   List of DataGridViewRows which are selected on the UI (rows which are invoices to export
        /// </param>
        /// <param name="vstrFileDirectory">
        ///   The save location
        /// </param>
        /// <param name="rlsBLLMessage">
        ///   List of messages for the UI display
        /// </param>
        /// <returns>Overall success/failure</returns>
        public bool ExportToEncoreUsingDGV(List<System.Windows.Forms.DataGridViewRow> vlsdgvrSelectedRows, string vstrFileDirectory, List<DraleRix.Generic.clsMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            dstInvoice.tblInvoiceDataTable dtInvoiceDashboard = new dstInvoice.tblInvoiceDataTable();
            List<string> lsExportRecord = new List<string>();

            // Generate the Filename
            string lstrExportFilename = "";

            try
            {
                // Generate Filename
                lstrExportFilename = "TALMEVIKInvoicing_EncoreExport_Order_" + System.DateTime.Now.ToString("dd_MM_yyyy_HH-mm");
                
                foreach(DataGridViewRow myRow in vlsdgvrSelectedRows)
                {
                    // Only export invoices that have been sent, credited or paid
                    if (myRow.Cells[dtInvoiceDashboard.lngenmStatusColumn.ColumnName].Value.ToString() == ((int)InvoiceStatus.Sent).ToString()
                     || myRow.Cells[dtInvoiceDashboard.lngenmStatusColumn.ColumnName].Value.ToString() == ((int)InvoiceStatus.Credited).ToString()
                     || myRow.Cells[dtInvoiceDashboard.lngenmStatusColumn.ColumnName].Value.ToString() == ((int)InvoiceStatus.Paid).ToString())
                    {
                        //Generate an Export Record for each row...
                        lsExportRecord.Add(this.ExportToEncoreCreateOrderRecord((int)myRow.Cells[dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName].Value));
                    }
                }

                // Save TEXT format
                blnSuccess = SH.clsIO.SaveTextFile(vstrFileDirectory, lstrExportFilename, FileExtension.TEXT, lsExportRecord, ref rlsBLLMessage);

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This method will execute the export Invoice export search, identifying
        ///   selected rows by using a List of DataGridViewRow
        /// </summary>
        /// <param name="vlsdgvrSelectedRows">
        ///   List of DataGridViewRows which are selected on the UI (rows which are invoices to export
        /// </param>
        /// <param name="vstrFileDirectory">
        ///   The save location
        /// </param>
        /// <param name="rlsBLLMessage">
        ///   List of messages for the UI display
        /// </param>
        /// <returns>Overall success/failure</returns>
        public bool ExportToMSCRMUsingDGV(List<System.Windows.Forms.DataGridViewRow> vlsdgvrSelectedRows, string vstrFileDirectory, List<DraleRix.Generic.clsMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            
            dstInvoice.tblInvoiceDataTable dtInvoiceDashboard = new dstInvoice.tblInvoiceDataTable();
            List<string> lsExportRecordOrderHeader = new List<string>();
            List<string> lsExportRecordOrderProduct = new List<string>();

            // Generate the filenames
            string lstrExportFilenameOrderHeader = "";
            string lstrExportFilenameOrderProduct = "";

            string lstrOrderName = "";

            double dblValue;
            string strPrice = "";

            try
            {
                // Generate the filenames
                lstrExportFilenameOrderHeader = "TALMEVIKInvoicing_MSSCRMExport_Order_" + System.DateTime.Now.ToString("dd_MM_yyyy_HH-mm");
                lstrExportFilenameOrderProduct = "TALMEVIKInvoicing_MSSCRMExport_OrderProduct_" + System.DateTime.Now.ToString("dd_MM_yyyy_HH-mm");

                // Add the Header Export records
                lsExportRecordOrderHeader.Add(this.ExportToMSCRMCreateHeaderForOrderRecord());
                lsExportRecordOrderProduct.Add(this.ExportToMSCRMCreateHeaderForOrderProductRecord());

                foreach (DataGridViewRow myRow in vlsdgvrSelectedRows)
                {
                    // Only export invoices that have been sent, credited or paid
                    if (myRow.Cells[dtInvoiceDashboard.lngenmStatusColumn.ColumnName].Value.ToString() == ((int)InvoiceStatus.Sent).ToString()
                     || myRow.Cells[dtInvoiceDashboard.lngenmStatusColumn.ColumnName].Value.ToString() == ((int)InvoiceStatus.Credited).ToString()
                     || myRow.Cells[dtInvoiceDashboard.lngenmStatusColumn.ColumnName].Value.ToString() == ((int)InvoiceStatus.Paid).ToString())
                    {
                        // We need the value of "Total Gross" - Discount!
                        // Note: Dodgy bit of code as the string fields contain a '£' prefix eek!
                        dblValue = System.Convert.ToDouble(myRow.Cells["strTotalGross"].Value.ToString().Replace("£", "")) - System.Convert.ToDouble(myRow.Cells["strDiscountAmount"].Value.ToString().Replace("£", ""));
                        strPrice = dblValue.ToString();
                        
                        //Generate an Export Record for each row...
                        lsExportRecordOrderHeader.Add(this.ExportToMSCRMCreateOrderRecord((int)myRow.Cells[dtInvoiceDashboard.lngPKInvoiceColumn.ColumnName].Value, ref lstrOrderName));

                        //Generate an Order Product Export Records for each row...
                        lsExportRecordOrderProduct.AddRange( this.ExportToMSCRMCreateOrderProductRecords(lstrOrderName, strPrice, myRow.Cells["strVat"].Value.ToString().Replace("£", "")) );

                    }
                }

                // Save TEXT format
                if(SH.clsIO.SaveTextFile(vstrFileDirectory, lstrExportFilenameOrderHeader, FileExtension.TEXT, lsExportRecordOrderHeader, ref rlsBLLMessage))
                {
                    blnSuccess = SH.clsIO.SaveTextFile(vstrFileDirectory, lstrExportFilenameOrderProduct, FileExtension.TEXT, lsExportRecordOrderProduct, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Builds one comma-separated accounting line for an invoice.
        /// </summary>
        internal string ExportToEncoreCreateOrderRecord(int vlngFKInvoice)
        {
            string strNC = "";

            clsInvoice objInvoice = new clsInvoice();
            clsCompany objCompany = new clsCompany();

            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drInvoice;

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            // Fields
            string strAccountingReference = "";
            string strInvoiceMonth = "";
            string strInvoiceDate = "";
            string strDueDate = "";
            string strGross = "";
            string strVAT = "";
            string strInvoiceNumber = "";
            string strPricingCurrency = "A";
            string strNominalCode = "3200002";

            try
            {
                //First get the invoice data
                if(objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                {
                    //The Invoice has been located, build up the export record...
                    drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];

                    // Get the company's data
                    if (objCompany.GetCompanyRow(drInvoice.lngFKCompany, ref dtCompany))
                    {
                        // Get the Company - we will want the accounting reference!
                        drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];
                        strAccountingReference = drCompany.strAccountingReference;
                    }

                    // Invoice Month
                    strInvoiceMonth = drInvoice.dtmInvoiceDate.ToString("MMMM yyyy");

                    // Other dates
                    strInvoiceDate = drInvoice.dtmInvoiceDate.ToString("ddMMyyyy");
                    // The due date is always one month after the invoice date, whatever the
                    // payment terms on the invoice.
                    strDueDate = drInvoice.dtmInvoiceDate.AddMonths(1).ToString("ddMMyyyy");

                    strGross = drInvoice.dblTotalGross.ToString("0.00");
                    // VAT is written with four decimal places and at least one integer digit. For
                    // example, 20 becomes "20.0000".
                    strVAT = drInvoice.dblVAT.ToString("###################0.0000");
                    strInvoiceNumber = drInvoice.strInvoiceNumber + drInvoice.strInvoiceSuffix;
                   
                    // The empty field between the due date and the gross amount is intentional,
                    // and it keeps later columns in place. The fields are not quoted, so a comma
                    // in a value shifts the columns.
                    strNC = strAccountingReference + "," + strInvoiceMonth + "," + strInvoiceDate + "," + strDueDate + ",," + strGross + "," + strVAT + "," + strInvoiceNumber + "," + strInvoiceMonth + "," + strGross + "," + strPricingCurrency + "," + strNominalCode;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strNC;
        }
               
        /// <summary>
        /// The column order must match the order records built by ExportToMSCRMCreateOrderRecord.
        /// </summary>
        internal string ExportToMSCRMCreateHeaderForOrderRecord()
        {
            string strNC = "";

            try
            {
                strNC = "Order ID,Invoice Number,Name,Customer,Price List,Order Discount (%),Payment Method,Date Fulfilled,Invoice Date,VAT,Order Date,Currency,Supplementary Additional User Order,VAT Percentage Picklist,Purchase Order Number";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strNC;
        }

        /// <summary>
        /// The column order must match the product records built below.
        /// </summary>
        internal string ExportToMSCRMCreateHeaderForOrderProductRecord()
        {
            string strNC = "";

            try
            {
                strNC = "Order,Product Description,Quantity,Pricing,Unit,Select Product,Tax,Manual Discount,Price Per Unit";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strNC;
        }

        /// <summary>
        /// Builds one CRM order line in the header's column order. Returns empty when the invoice
        /// is missing.
        /// </summary>
        internal string ExportToMSCRMCreateOrderRecord(int vlngFKInvoice, ref string rstrOrderName)
        {
            string strNC = "";

            clsInvoice objInvoice = new clsInvoice();
            clsCompany objCompany = new clsCompany();

            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();
            dstInvoice.tblInvoiceRow drInvoice;

            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;

            // Fields
            string strOrderInvoiceNumber = "";
            string strOrderName = "";
            string strOrderCustomer = "";
            string strOrderPriceList = "";
            string strOrderDiscount = "";
            string strOrderPaymentMethod = "";
            string strOrderDateFulfilled = "";
            string strOrderInvoiceDate = "";
            string strOrderVAT = "";
            string strOrderDate = "";
            string strOrderCurrency = "";
            string strOrderSupUserOrder = "";
            string strOrderVatPercPick = "";
            string strOrderPONumber = "";

            try
            {
                //First get the invoice data
                if (objInvoice.GetInvoiceRow(vlngFKInvoice, ref dtInvoice))
                {
                    //The Invoice has been located, build up the export record...
                    drInvoice = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];

                    // Get the company's data
                    if (objCompany.GetCompanyRow(drInvoice.lngFKCompany, ref dtCompany))
                    {
                        // Get the Company - we want their name
                        drCompany = (dstCompany.tblCompanyRow)dtCompany.Rows[0];

                        // Invoice Customer Name
                        strOrderCustomer = drCompany.strCompanyName;
                    }

                    // Our internal name...
                    strOrderInvoiceNumber = drInvoice.strInvoicePrefix + drInvoice.strInvoiceNumber + drInvoice.strInvoiceSuffix;
                    // The name wraps the full invoice number in braces. The product lines repeat
                    // this name exactly.
                    strOrderName = "Payroll Services {" + strOrderInvoiceNumber + "}";

                    strOrderPriceList = "Payroll Services";
                    
                    // 0
                    strOrderDiscount = "0";
                    
                    // Leave these options static to this system
                    strOrderPaymentMethod = "5";
                    strOrderDateFulfilled = drInvoice.dtmInvoiceDate.ToString("dd/MM/yyyy");

                    // Invoice Date
                    strOrderInvoiceDate = drInvoice.dtmInvoiceDate.ToString("dd/MM/yyyy");

                    // VAT from invoice (in pounds)
                    strOrderVAT = drInvoice.dblVAT.ToString("###################0.0000");

                    // Order Date -> The Date of the Invoice
                    strOrderDate = drInvoice.dtmInvoiceDate.ToString("dd/MM/yyyy");

                    // UK Pounds is standard!
                    strOrderCurrency = "UK Pound Sterling";

                    strOrderSupUserOrder = "0";

                    // For VAT percentage picklist keep empty as is mandatory
                    strOrderVatPercPick = "";

                    // The PO number holds the invoice month and year, for example "March 2015".
                    strOrderPONumber = drInvoice.dtmInvoiceDate.ToString("MMMM yyyy");

                    // Now create the Export Record...
                    strNC = "," + strOrderInvoiceNumber + "," + strOrderName + "," + strOrderCustomer + "," + strOrderPriceList + "," + strOrderDiscount + "," + strOrderPaymentMethod + "," + strOrderDateFulfilled + "," + strOrderInvoiceDate + "," + strOrderVAT + "," + strOrderDate + "," + strOrderCurrency + "," + strOrderSupUserOrder + "," + strOrderVatPercPick + "," + strOrderPONumber;

                    // Set the outgoing var...
                    rstrOrderName = strOrderName;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strNC;
        }

        /// <summary>
        /// Builds one CRM product line for each invoice item, linked to the order by name. It is
        /// not used by ExportToMSCRMUsingDGV.
        /// </summary>
        internal List<string> ExportToMSCRMCreateOrderProductRecords(int vlngFKInvoice, string vstrOrderName)
        {
            List<string> lsOrderProductRecord = new List<string>();

            clsInvoiceItem objInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();

            // Fields
            string strOrder = "";
            string strProductDescription = "";
            string strQuantity = "";
            string strPricing = "";
            string strUnit = "";
            string strSelectProduct = "";
            string strTax = "";
            string strManualDiscount = "";
            string strPricePerUnit = "";
            
            try
            {
                //First get the list of invoice items...
                if (objInvoiceItem.GetRowsByFKInvoice(vlngFKInvoice, ref dtInvoiceItem))
                {
                    foreach(dstInvoiceItem.tblInvoiceItemRow myRow in dtInvoiceItem)
                    {
                        strOrder = vstrOrderName;
                        strProductDescription = myRow.strName;
                        strQuantity = myRow.dblQuantity.ToString();
                        strPricing = "1"; //Unknown - It's 1 in all cases we think eek!
                        strUnit = "";
                        strSelectProduct = "1";
                        strTax = myRow.dblVAT.ToString();
                        strManualDiscount = "0";

                        // We need to use Rate, but if Rate has not been specified use Amount
                        strPricePerUnit = myRow.dblRate.ToString();

                        // Special Case for Rate -> if rate is 0 AND Quantity is 0, we must use Amount as Rate!
                        if (myRow.dblRate == 0 && myRow.dblQuantity == 0)
                        {
                            strQuantity = "1";
                            strPricePerUnit = myRow.dblAmount.ToString();
                        }

                        // Create the Export record
                        lsOrderProductRecord.Add(strOrder + "," + strProductDescription + "," + strQuantity + "," + strPricing + "," + strUnit + "," + strSelectProduct + "," + strTax + "," + strManualDiscount + "," + strPricePerUnit);
                    }
                    
                }
                
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return lsOrderProductRecord;
        }

        /// <summary>
        /// Builds a single product line that carries the whole net price and VAT of the invoice.
        /// </summary>
        internal List<string> ExportToMSCRMCreateOrderProductRecords(string vstrOrderName, string vstrGross, string vstrVAT)
        {
            List<string> lsOrderProductRecord = new List<string>();

            clsInvoiceItem objInvoiceItem = new clsInvoiceItem();
            dstInvoiceItem.tblInvoiceItemDataTable dtInvoiceItem = new dstInvoiceItem.tblInvoiceItemDataTable();

            // Fields
            string strOrder = "";
            string strProductDescription = "";
            string strQuantity = "";
            string strPricing = "";
            string strUnit = "";
            string strSelectProduct = "";
            string strTax = "";
            string strManualDiscount = "";
            string strPricePerUnit = "";

            try
            {
                // Set some hard coded fields here...
                strOrder = vstrOrderName;
                strProductDescription = vstrOrderName;
                strQuantity = "1";
                strPricing = "1"; //Unknown - It's 1 in all cases we think eek!
                strUnit = "";
                strSelectProduct = "1";
                strTax = vstrVAT;
                strManualDiscount = "0";
                strPricePerUnit = vstrGross;

                // Create the Export record
                lsOrderProductRecord.Add(strOrder + "," + strProductDescription + "," + strQuantity + "," + strPricing + "," + strUnit + "," + strSelectProduct + "," + strTax + "," + strManualDiscount + "," + strPricePerUnit);

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return lsOrderProductRecord;
        }
        #endregion
    }
}
