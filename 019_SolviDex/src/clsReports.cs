/*
 * Builds and shows the HMRC remittance report and writes period totals back to each company's
 * end-of-year total rows. RunReport puts the SMP rates into the selection and calls BuildDataset.
 * BuildDataset checks for closed pay records, stores selection keys for the user, calculates
 * employment allowance and subcontractor tax, and fetches the report table, which RunReport then
 * hands to the viewer form. PostReportProcessing sums IR payments per company, writes the net due
 * into the end period's row, offers to clear earlier periods and sets P32 flags, then deletes the
 * user's selection keys. Before a differing nonzero stored amount is overwritten, a Yes/No/Yes to
 * all/No to all dialog asks the user, and a to-all answer holds for the rest of that run.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using Microsoft.Reporting.WinForms;
using GalneRen.Reports;
using Enums = GalneRen.Reports.Enums;
using BRASAVEL;

namespace SolviDex 
{
	public class clsReports
	{
		/// <summary>
		/// Maps a report ID to its window caption. Any ID other than HMRCRemittance gets "Invalid
		/// Report", so a new report needs a case here as well as in BuildDataset and SetSSRSParams.
		/// </summary>
		public string SetCaption(Enums.ReportID intReportID)
		{
			string strReturn = string.Empty;

			try
			{
				switch(intReportID)
				{
					case Enums.ReportID.HMRCRemittance:
						strReturn = "HMRC Remittance Report";
						break;
					default:
						strReturn = "Invalid Report";
						break;
				}
			}
			catch (Exception exc)
			{
				throw exc;
			}
			finally
			{}
			return strReturn;
		}

	    /// <summary>
	    /// Values read back from frmYesToAll.enmMessageResponse. Yes and No decide one prompt.
	    /// YesToAll and NoToAll are stored in flags by the callers, so later prompts in the same
	    /// run are skipped and take that answer.
	    /// </summary>
	    public enum MessageResponse
	    {
	        No = 0,
	        Yes = 1,
	        NoToAll = 2,
	        YesToAll = 3
	    }

        /// <summary>
        /// Returns true whenever no exception escapes, including when BuildDataset finds nothing
        /// and no viewer opens. In that case the reason is in rlsBLLError, so callers should check
        /// that list rather than the return value.
        /// </summary>
        public bool RunReport(ref ProgressBar rPrgReport, 
            ref Label rlblMessage, 
            GalneRen.Payroll.clsSelectionIRRemittance vobjSelection, 
            clsMain.ReportData vobjReportData, 
            Enums.ReportAction vintReportAction, 
            PrinterSettings vobjPrinterSettings, 
            ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;

			string strPageWidth = "";
			string strPageHeight = "";
			string strPageTop = "";
			string strPageLeft = "";
            DataTable dtReport = new DataTable();
            float sngSMPSERReclaim = 0;
            float sngSMPSERNIComp = 0;
            float sngSMPNoSERReclaim = 0;
            float sngSMPNoSERNIComp = 0;
            BRASAVEL.clsPay objPay = new BRASAVEL.clsPay();

            try
			{

                SetReportSize(vobjSelection.intReportID, ref strPageWidth, ref strPageHeight,
					ref strPageTop, ref strPageLeft) ;

                // The four SMP rates come back as floats and are copied into the selection's
                // double fields, where the report data query can see them.
                objPay.GetSMPRates(ref sngSMPSERReclaim, ref sngSMPSERNIComp, ref sngSMPNoSERReclaim, ref sngSMPNoSERNIComp);

                vobjSelection.dblSMPSERReclaim = sngSMPSERReclaim;
                vobjSelection.dblSMPSERNIComp = sngSMPSERNIComp;
                vobjSelection.dblSMPNoSERReclaim = sngSMPNoSERReclaim;
                vobjSelection.dblSMPNoSERNIComp = sngSMPNoSERNIComp;

				// The viewer is only created when BuildDataset returns true. If there are no pay
				// records or no rows, the informational message it added is the only result.
				if(BuildDataset(ref rPrgReport, ref rlblMessage, vobjSelection, ref dtReport, ref rlsBLLError))
				{
					// Create a new Report 
					vobjReportData.dtReport = dtReport;

					frmSSRSViewer  fReport = new frmSSRSViewer();
				
					// The form receives the same List instance as the caller, so any message the
					// form adds to mlsBLLError is visible through rlsBLLError too.
					fReport.mobjReportData = vobjReportData;

					fReport.mobjSelection = vobjSelection;
					fReport.mlsBLLError = rlsBLLError;
					fReport.mobjPrinterSettings =  vobjPrinterSettings;

					// Only PrintPreview, Print and Export are copied across. Any other action
					// leaves mintReportAction at whatever the form starts with.
					if(vintReportAction == Enums.ReportAction.PrintPreview)
					{
						fReport.mintReportAction = Enums.ReportAction.PrintPreview;
					}
					else if(vintReportAction == Enums.ReportAction.Print)
					{
						fReport.mintReportAction = Enums.ReportAction.Print;
					}
					else if(vintReportAction == Enums.ReportAction.Export)
					{
						fReport.mintReportAction = Enums.ReportAction.Export;
					}

					// Show is modeless and returns straight away. rlsBLLError is then pointed at
					// the form's list, which at this point is still the instance passed in above.
					fReport.Show();
					rlsBLLError = fReport.mlsBLLError;
				}

			}
			catch (Exception exc)
			{
				throw exc;
			}
			finally
			{}
			return blnReturn;
		}

		/// <summary>
		/// Renders the local report as PDF and writes the bytes to vstrExportPath. FileMode.Create
		/// replaces any existing file of that name. A rendering failure surfaces as
		/// LocalProcessingException, which is rethrown before the general handler can see it.
		/// </summary>
		public void ExportReport(LocalReport vrptLocal, string vstrExportPath)
		{
			try
			{
				// A null device info string makes Render use the PDF renderer's default settings.
				const string strDeviceInfo = null;
				Byte[] bBytes;
				Warning[] warnings = null;
				string[] streamids = null;

				string mimeType = null;
				string encoding = null;
				string extension = null;

				bBytes = vrptLocal.Render("PDF", strDeviceInfo, out mimeType, out encoding, out extension, out streamids, out warnings);
					
				// The using block closes the stream even if Write throws, so a failed export does
				// not leave the file held open.
				using (FileStream fs = new FileStream(vstrExportPath, FileMode.Create))
				{
					fs.Write(bBytes, 0, bBytes.Length);
				}
					
			}
			catch (LocalProcessingException lpexc)
			{
				throw lpexc;
			}
			catch (Exception exc)
			{
				throw exc;
			}
		}


        /// <summary>
        /// Prepares the data for the chosen report and fills rdtReport. For HMRCRemittance it
        /// advances the progress bar through 10, 20, 40, 60, 80 and 100 as each stage starts or
        /// ends. Application.DoEvents after each update lets the label and bar repaint, because the
        /// work runs on the UI thread. It returns false, with an informational message added, when
        /// the company has no closed pay records in the range or the final select reports failure.
        /// </summary>
        public bool BuildDataset(ref ProgressBar rPrgReport, 
            ref Label rlblMessage, 
            GalneRen.Payroll.clsSelectionIRRemittance vobjSelection, 
            ref DataTable rdtReport, 
            ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnOK = true;
            DORVAVO.clsDALCompany objCompany = new DORVAVO.clsDALCompany();
            BRASAVEL.clsSelectionKey objSelectionKey = new BRASAVEL.clsSelectionKey();
            clsHMRCRemiitance objTemplate = new clsHMRCRemiitance();

			try
			{
				switch(vobjSelection.intReportID)
				{
					case Enums.ReportID.HMRCRemittance:
                        // The bar is reset to a 0 to 100 range and made visible every time, so
                        // earlier use of the same control does not affect the percentages shown.
                        rPrgReport.Visible = true;
                        rPrgReport.Minimum = 0;
                        rPrgReport.Maximum = 100;
                        rPrgReport.Value = 10;
                        rlblMessage.Visible = true;
                        rlblMessage.Text = "Checking pay records for company";
                        Application.DoEvents();
						// Only the single company in intFKCompany is checked here, while
						// strCompanyPKs is what is used to populate the keys below.
						if(IsPayRecordsForCompany(vobjSelection.intFKCompany, vobjSelection.intStartPayPeriod, vobjSelection.intEndPayPeriod) == true)
						{
                            rPrgReport.Visible = true;
                            rPrgReport.Minimum = 0;
                            rPrgReport.Maximum = 100;
                            rPrgReport.Value = 20;
                            rlblMessage.Visible = true;
                            rlblMessage.Text = "Populating Keys";
                            Application.DoEvents();
                            // Keys are stored for intFKUser under the HMRCRemittance operation.
                            // The later calls in this block pass the same user, and
                            // PostReportProcessing deletes the keys by that user and operation, so
                            // this step must run first.
                            objSelectionKey.PopulateSelectionKey(vobjSelection.strCompanyPKs, vobjSelection.intFKUser, GalneRen.Payroll.Enums.SelectionOperation.HMRCRemittance, ref rlsBLLError);

                            rPrgReport.Value = 40;
                            rlblMessage.Text = "Populating Employment Allowance";
                            Application.DoEvents();
                            objTemplate.CalculateEmploymentAllowance(vobjSelection.intStartPayPeriod, vobjSelection.intEndPayPeriod, vobjSelection.intFKUser, ref rlsBLLError);

                            rlblMessage.Text = "Populating SubContractor Payments";
                            rPrgReport.Value = 60;
                            Application.DoEvents();
                            // Writes the subcontractor tax for the end period into each company's
                            // EOY row. It may open a confirmation dialog while the progress label
                            // still reads "Populating SubContractor Payments".
                            CalculateSubContractorPayments(vobjSelection.intStartPayPeriod,
                                vobjSelection.intEndPayPeriod,
                                vobjSelection.intFKUser,
                                ref rlsBLLError);

                            rlblMessage.Text = "Returning Data for HMRC Remittance Report";
                            rPrgReport.Value = 80;
                            Application.DoEvents();
							// The data layer fills rdtReport and returns false when it has nothing
							// to return. That false becomes this method's result.
							blnOK = objCompany.SelectRowsReportHMRCRemittance(ref rdtReport, vobjSelection);

							if(blnOK == false)
							{
                                rlsBLLError.Add(new clsBLLMessage("No records returned.", clsEnum.enmMessageType.Information));
							}

                            rPrgReport.Value = 100;
                            Application.DoEvents();
						}
						else
						{
                            rlsBLLError.Add(new clsBLLMessage("No records returned.", clsEnum.enmMessageType.Information));
							blnOK = false;
						}
						break;
					default:
						break;
				}
			}
			catch(Exception exc)
			{
				throw exc;
			}
            finally
            {
                // The finally block hides the label on every exit, including when an exception is
                // rethrown. The progress bar is left as it was.
                rlblMessage.Visible = false;
                Application.DoEvents();
            }
			return blnOK;
		}

		public bool SetReportSize(Enums.ReportID vintReportID, ref string rstrPageWidth, ref string rstrPageHeight,
			ref string rstrPageTop, ref string rstrPageLeft)
		{
			bool blnReturn = true;

			try
			{
				switch(vintReportID)
				{
					case Enums.ReportID.HMRCRemittance:
						break;
					default:
						break;
				}
			}
			catch (Exception exc)
			{
				throw exc;
			}
			finally
			{}
			return blnReturn;
		}

        /// <summary>
        /// Passes two configuration flags to the HMRCRemittance report as string parameters. The
        /// values are taken from the first configuration row only. If GetConfigurationRows returns
        /// false, no parameters are set, and the method still returns true.
        /// </summary>
        public bool SetSSRSParams(ref LocalReport objReport, Enums.ReportID vlngReportId)
        {
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable dtConfiguration = new DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable();
            BRASAVEL.clsConfiguration objConfiguration = new BRASAVEL.clsConfiguration();

            try
            {
                ReportParameter[] parms;

                switch(vlngReportId)
				{
					case Enums.ReportID.HMRCRemittance:
						if(objConfiguration.GetConfigurationRows(ref dtConfiguration))
						{
							parms = new ReportParameter[2];
							// Convert.ToString on a bool gives "True" or "False", which is the
							// text the report parameter receives.
							parms[0] = new ReportParameter("blnClientCodeSet", Convert.ToString(dtConfiguration[0].blnClientCodeSet));
							parms[1] = new ReportParameter("blnCompRefInCompCbo", Convert.ToString(dtConfiguration[0].blnCompRefInCompCbo));
							objReport.SetParameters(parms);
						}
						break;
					default:
						break;
				}
			}
			catch (Exception exc)
			{
				throw exc;
			}
			finally
			{}
            return blnReturn;
        }

        /// <summary>
        /// Adds up subcontractor tax per company over the selected periods and saves each company's
        /// running total into its EOY row for the end period. The running total is reset only when
        /// the company changes. The saved figure is therefore correct only if each company's rows
        /// arrive together and its end-period row comes after its other periods. Example with end
        /// period 2 and rows (A,1,10), (A,2,5), (B,2,7): A's month 2 row gets 15, then the total
        /// resets and B's gets 7. The return value is the result of the last save, or true if
        /// nothing was saved.
        /// </summary>
        public bool CalculateSubContractorPayments(int vintStartPayPeriod,
            int vintEndPayPeriod,
            int vintFKUser,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool functionReturnValue = true;
            DORVAVO.Datasets.Extended.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable dtSubContractors = new DORVAVO.Datasets.Extended.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable();
            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
            int lngId = 0;


            int lngFKCompany = 0;
            string strCompanyName = "";
            double dblSubContractorPayments = 0;


            bool blnUpdateSubcontractors = false;
            // These to-all flags are local, so a Yes to all or No to all answer lasts only for
            // this one call across all its rows.
            bool blnUpdateSubcontractorsYesToAll = false;
            bool blnUpdateSubcontractorsNoToAll = false;
            string strMessage = "";

            try
            {
                if (objCompany.GetSubContractorTotalsUsingtblSelectionKey(ref dtSubContractors,
                    vintStartPayPeriod, vintEndPayPeriod, vintFKUser))
                {
                    foreach (DORVAVO.Datasets.Extended.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyRow drSubContractors in dtSubContractors)
                    {
                        // Skips the bookkeeping while the row's company matches the current
                        // nonzero company. Otherwise, on a new company, it looks up the name and
                        // resets the running total. If GetCompanyRow fails, strCompanyName keeps
                        // the previous company's name.
                        if (!(lngFKCompany != 0 && lngFKCompany == drSubContractors.lngFKCompany))
                        {
                            if (lngFKCompany != drSubContractors.lngFKCompany)
                            {
                                dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
                                if (objCompany.GetCompanyRow(drSubContractors.lngFKCompany, ref dtCompany))
                                {
                                    strCompanyName = dtCompany[0].strCompanyName;
                                }
                                dblSubContractorPayments = 0;
                            }
                            lngFKCompany = drSubContractors.lngFKCompany;
                        }

                        dblSubContractorPayments += drSubContractors.dblSumofdblTax;

                        // Only the row for the last period in the range triggers a write, so
                        // earlier periods' EOY rows are never touched here. If a company has no
                        // end-period row, nothing is saved for it.
                        if (drSubContractors.lngMonthlyPeriod == vintEndPayPeriod)
                        {
                            dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                            // When no EOY row exists for that company and month, the total is
                            // dropped without a message and nothing is created.
                            if (objEOYTotal.GetRowsByFKCompanyAndMonthNumber(drSubContractors.lngFKCompany,
                                drSubContractors.lngMonthlyPeriod, ref dtEOYTotal))
                            {
                                drEOYTotal = dtEOYTotal[0];
                                if (blnUpdateSubcontractorsYesToAll)
                                {
                                    blnUpdateSubcontractors = true;
                                }
                                else if (blnUpdateSubcontractorsNoToAll)
                                {
                                    blnUpdateSubcontractors = false;
                                }
                                else if (drEOYTotal.dblSubContractorPayments != dblSubContractorPayments & drEOYTotal.dblSubContractorPayments != 0)
                                {
                                    // Formatting with "0.00" and converting back rounds each
                                    // amount to two decimals for display. For example, 1234.5678
                                    // shows as 1234.57.
                                    strMessage = "The current Sub Contractor Tax for Company " + Environment.NewLine + strCompanyName + " in this period is  £" + System.Convert.ToDouble(drEOYTotal.dblSubContractorPayments.ToString("################0.00")) + Environment.NewLine + Environment.NewLine + "Do you want to overwrite it with £" + System.Convert.ToDouble(dblSubContractorPayments.ToString("################0.00")) + " ?";
                                    frmYesToAll frmYesToAll = new frmYesToAll();
                                    frmYesToAll.mstrMessage = strMessage;
                                    frmYesToAll.mstrHeader = "Subcontractors";
                                    frmYesToAll.ShowDialog();

                                    if (frmYesToAll.enmMessageResponse == MessageResponse.Yes)
                                    {
                                        blnUpdateSubcontractors = true;
                                    }
                                    else if ((frmYesToAll.enmMessageResponse == MessageResponse.YesToAll))
                                    {
                                        blnUpdateSubcontractors = true;
                                        blnUpdateSubcontractorsYesToAll = true;
                                    }
                                    else if ((frmYesToAll.enmMessageResponse == MessageResponse.No))
                                    {
                                        blnUpdateSubcontractors = false;
                                    }
                                    else if ((frmYesToAll.enmMessageResponse == MessageResponse.NoToAll))
                                    {
                                        blnUpdateSubcontractors = false;
                                        blnUpdateSubcontractorsNoToAll = true;
                                    }
                                }
                                else
                                {
                                    blnUpdateSubcontractors = true;
                                }
                                // Without a to-all answer, the total is saved without a prompt
                                // when the values match or the stored value is zero.
                                if (blnUpdateSubcontractors)
                                {
                                    // update
                                    drEOYTotal.dblSubContractorPayments = dblSubContractorPayments;
                                    functionReturnValue = objEOYTotal.SaveRow(drEOYTotal, ref lngId, ref rlsBLLError);
                                }
                            }
                        }
                    }
                }

            }
            catch (Exception exc)
            {
                throw exc;
            }


            finally
            {
            }

            return functionReturnValue;
        }

		/// <summary>
		/// Runs the post-report step for the given report ID. For HMRCRemittance it calculates and
		/// stores IR payments, then deletes the selection keys. The deletion must come after the
		/// calculation, which reads its totals through those keys. It returns true even when
		/// CalculateIRPayments returns false, and any message from that call is in rlsBLLError.
		/// </summary>
		public bool PostReportProcessing (Enums.ReportID vintReportID, GalneRen.Payroll.clsSelectionIRRemittance vobjSelection,
			ref List<clsBLLMessage> rlsBLLError)
		{
			bool blnReturn = true;
            BRASAVEL.clsSelectionKey objSelectionKey = new BRASAVEL.clsSelectionKey();

			try
			{
				switch(vintReportID)
				{
					case Enums.ReportID.HMRCRemittance:
                        CalculateIRPayments(vobjSelection, ref rlsBLLError);
                        objSelectionKey.DeleteRowsByFKUserAndOperation(vobjSelection.intFKUser, GalneRen.Payroll.Enums.SelectionOperation.HMRCRemittance);								
						break;
					default:
						break;
				}
			}
			catch(Exception exc)
			{
				throw exc;
			}
			finally
			{}
			return blnReturn;
        }

        /// <summary>
        /// Walks the per-company, per-period IR payment totals and writes each period's statutory
        /// pay figures to its EOY row. It accumulates a net amount due per company and passes that
        /// total to UpdateCompanyIRPayments whenever the company changes, and once more after the
        /// loop for the last company. The four to-all flags are shared by reference across those
        /// calls, so one Yes to all or No to all answer applies to every later company in the run.
        /// Rows need to be grouped by company, or a company will be flushed more than once with
        /// partial totals.
        /// </summary>
        public bool CalculateIRPayments(GalneRen.Payroll.clsSelectionIRRemittance vobjSelection,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            DORVAVO.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable dtIRPayments = new DORVAVO.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable();
            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();


            int lngFKCompany = 0;
            string strCompanyName = "";
            double dblNetTotalDue = 0;
            bool blnUpdateIRReturnsYesToAll = false;
            bool blnUpdateIRReturnsNoToAll = false;
            bool blnClearIRReturnsYesToAll = false;
            bool blnClearIRReturnsNoToAll = false;
            try
            {

                if (objCompany.GetIRPaymentsTotalsUsingtblSelectionKey(ref dtIRPayments,
                    vobjSelection))
                {
                    foreach (DORVAVO.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow drIRPayments in dtIRPayments)
                    {

                        // On a change of company, the previous company's total is written out,
                        // except on the first row, when lngFKCompany is still zero. The new
                        // company's ID and name are then recorded.
                        if (lngFKCompany != drIRPayments.lngFKCompany)
                        {
                            if (lngFKCompany != drIRPayments.lngFKCompany && lngFKCompany != 0)
                            {
                                // write Eoy Totals
                                UpdateCompanyIRPayments(ref blnUpdateIRReturnsYesToAll, ref blnUpdateIRReturnsNoToAll,
                                    ref blnClearIRReturnsYesToAll, ref blnClearIRReturnsNoToAll, dblNetTotalDue,
                                    vobjSelection.intStartPayPeriod, vobjSelection.intEndPayPeriod,
                                    lngFKCompany, strCompanyName, ref rlsBLLError);



                                dblNetTotalDue = 0;
                            }
                            lngFKCompany = drIRPayments.lngFKCompany;
                            strCompanyName = drIRPayments.strCompanyName;
                        }

                        //Write to EOYTotal
                        PopulateEoyTotals(drIRPayments, ref rlsBLLError);

                        // Net due for the row is tax, student loan and both NI amounts, less NI
                        // rebates and refunds and the compensation and reclaim for OSPP, SAP,
                        // shared parental and SMP pay. Each row is rounded to two decimals before
                        // being added. For example, tax 500, loan 50, employee NI 200 and employer
                        // NI 250, with SMP reclaim 92 and all else zero, adds 908.00.
                        dblNetTotalDue += Convert.ToDouble((drIRPayments.dblSumofdblTax
                            + drIRPayments.dblSumofSLoanDedn + drIRPayments.dblNIEE + drIRPayments.dblNIER
                            - drIRPayments.dblNIEeRebate - drIRPayments.dblNIErRebate
                            - drIRPayments.dblNIErRefund - drIRPayments.dblNIEeRefund
                            - drIRPayments.dblOSPPNIComp - drIRPayments.dblOSPPReclaim
                            - drIRPayments.dblSAPNIComp - drIRPayments.dblSAPReclaim
                            - drIRPayments.dblSharedPLNIComp - drIRPayments.dblSharedPLReclaim
                            - drIRPayments.dblSMPNIComp - drIRPayments.dblSMPReclaim).ToString("################0.00"));

                    }

                    UpdateCompanyIRPayments(ref blnUpdateIRReturnsYesToAll, ref blnUpdateIRReturnsNoToAll,
                        ref blnClearIRReturnsYesToAll, ref blnClearIRReturnsNoToAll, dblNetTotalDue,
                        vobjSelection.intStartPayPeriod, vobjSelection.intEndPayPeriod,
                        lngFKCompany, strCompanyName, ref rlsBLLError);
                }
                else
                {
                    // Reaching this branch makes the method return false and adds an Error-type
                    // message. Nothing is written to EOY rows.
                    rlsBLLError.Add(new clsBLLMessage("No IR Payment totals records found.", clsEnum.enmMessageType.Error));
                    blnReturn = false;
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
            }

            return blnReturn;
        }


        /// <summary>
        /// Completes one company: it subtracts the EOY deductions for the period range from the net
        /// due, writes the result to the end period, and then deals with earlier periods. The order
        /// matters. ClearIRReturns sets dblCalculatedIRReturns to zero on the rows it saves, and
        /// SetP32RunFlag only flags rows whose loaded value is nonzero. The return value is always
        /// true, and the results of the three calls are not passed on.
        /// </summary>
        public bool UpdateCompanyIRPayments(ref bool rblnUpdateIRReturnsYesToAll, ref bool rblnUpdateIRReturnsNoToAll,
            ref bool rblnClearIRReturnsYesToAll, ref bool rblnClearIRReturnsNoToAll, double vdblNetTotalDue,
            int vintStartPayPeriod, int vintEndPayPeriod, int vintFKCompany, string vstrCompanyName,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool functionReturnValue = true;

            double dblEoyDeductions = 0;
            try
            {
                //Deduct any EOY Deductions
                dblEoyDeductions = ReturnEOYTotalDeductions(vintFKCompany, vintStartPayPeriod, vintEndPayPeriod, ref rlsBLLError);
                // Example: net due 908.00 with deductions of 140.00 gives 768.00 for
                // UpdateIRReturns. Deductions larger than the total give a negative amount, which
                // is written as it stands.
                vdblNetTotalDue -= dblEoyDeductions;

                UpdateIRReturns(ref rblnUpdateIRReturnsYesToAll, ref rblnUpdateIRReturnsNoToAll, vdblNetTotalDue,
                    vintEndPayPeriod, vintFKCompany, vstrCompanyName, ref rlsBLLError);


                ClearIRReturns(ref rblnClearIRReturnsYesToAll, ref rblnClearIRReturnsNoToAll, vintStartPayPeriod,
                    vintEndPayPeriod, vintFKCompany, vstrCompanyName, ref rlsBLLError);

                SetP32RunFlag(vintStartPayPeriod, vintEndPayPeriod, vintFKCompany, ref rlsBLLError);
            }
            catch (Exception exc)
            {
                throw exc;
            }


            finally
            {
            }

            return functionReturnValue;
        }


        /// <summary>
        /// Copies one row's statutory pay figures, each rounded to two decimals, into the EOY row
        /// for that company and month. If no row exists, it creates one with the company and month
        /// set and saves it, so later steps for that period find a row. It returns the result of
        /// SaveRow.
        /// </summary>
        public bool PopulateEoyTotals(DORVAVO.Datasets.Extended.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow drIRPayments,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            int lngId = 0;
            try
            {
                // Populate EOYTotal
                dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                if (objEOYTotal.GetRowsByFKCompanyAndMonthNumber(drIRPayments.lngFKCompany, drIRPayments.lngMonthlyPeriod, ref dtEOYTotal))
                {
                    drEOYTotal = dtEOYTotal[0];
                    drEOYTotal.dblOSPPCompensation = Convert.ToDouble(drIRPayments.dblOSPPNIComp.ToString("################0.00"));
                    drEOYTotal.dblOSPPRecovery = Convert.ToDouble(drIRPayments.dblOSPPReclaim.ToString("################0.00"));
                    drEOYTotal.dblSAPNIComp = Convert.ToDouble(drIRPayments.dblSAPNIComp.ToString("################0.00"));
                    drEOYTotal.dblSAPRecovery = Convert.ToDouble(drIRPayments.dblSAPReclaim.ToString("################0.00"));
                    drEOYTotal.dblShPPCompensation = Convert.ToDouble(drIRPayments.dblSharedPLNIComp.ToString("################0.00"));
                    drEOYTotal.dblShPPRecovery = Convert.ToDouble(drIRPayments.dblSharedPLReclaim.ToString("################0.00"));
                    drEOYTotal.dblSMPNIComp = Convert.ToDouble(drIRPayments.dblSMPNIComp.ToString("################0.00"));
                    drEOYTotal.dblSMPRecovery = Convert.ToDouble(drIRPayments.dblSMPReclaim.ToString("################0.00"));
                    blnReturn = objEOYTotal.SaveRow(drEOYTotal, ref lngId, ref rlsBLLError);
                }
                else
                {
                    // NewRow only creates a detached row from this table's schema. It is SaveRow
                    // that stores it, and fields not set here keep their column defaults.
                    drEOYTotal = (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow)dtEOYTotal.NewRow();
                    drEOYTotal.lngFKCompany = drIRPayments.lngFKCompany;
                    drEOYTotal.lngMonthNumber = drIRPayments.lngMonthlyPeriod;
                    drEOYTotal.dblOSPPCompensation = Convert.ToDouble(drIRPayments.dblOSPPNIComp.ToString("################0.00"));
                    drEOYTotal.dblOSPPRecovery = Convert.ToDouble(drIRPayments.dblOSPPReclaim.ToString("################0.00"));
                    drEOYTotal.dblSAPNIComp = Convert.ToDouble(drIRPayments.dblSAPNIComp.ToString("################0.00"));
                    drEOYTotal.dblSAPRecovery = Convert.ToDouble(drIRPayments.dblSAPReclaim.ToString("################0.00"));
                    drEOYTotal.dblShPPCompensation = Convert.ToDouble(drIRPayments.dblSharedPLNIComp.ToString("################0.00"));
                    drEOYTotal.dblShPPRecovery = Convert.ToDouble(drIRPayments.dblSharedPLReclaim.ToString("################0.00"));
                    drEOYTotal.dblSMPNIComp = Convert.ToDouble(drIRPayments.dblSMPNIComp.ToString("################0.00"));
                    drEOYTotal.dblSMPRecovery = Convert.ToDouble(drIRPayments.dblSMPReclaim.ToString("################0.00"));
                    blnReturn = objEOYTotal.SaveRow(drEOYTotal, ref lngId, ref rlsBLLError);
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
            }

            return blnReturn;
        }

        /// <summary>
        /// Sums the deductions over every EOY row of the company whose month lies between the start
        /// and end periods, inclusive. Each row adds employment allowance, CIS deductions,
        /// statutory pay funding and tax funding, and subtracts the apprentice levy paid. The total
        /// is rounded to two decimals after each row. For example, with values 100, 20, 30, 0 and
        /// levy 10, a row adds 140.00. If no rows are found, it returns 0.
        /// </summary>
        public double ReturnEOYTotalDeductions(int vintFKCompany, int vintStartPayPeriod,
            int vintEndPayPeriod, ref List<clsBLLMessage> rlsBLLError)
        {
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            double dblSumOfDeductions = 0;
            try
            {
                //Deduct any EOY Deductions
                dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                // All EOY rows for the company are loaded and the period range is filtered here,
                // not in the query.
                if (objEOYTotal.GetRowsByFKCompany(vintFKCompany, ref dtEOYTotal))
                {
                    foreach (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal in dtEOYTotal)
                    {
                        if (drEOYTotal.lngMonthNumber >= vintStartPayPeriod && drEOYTotal.lngMonthNumber <= vintEndPayPeriod)
                        {
                            dblSumOfDeductions = Convert.ToDouble((dblSumOfDeductions + drEOYTotal.dblEmploymentAllowance + drEOYTotal.dblCISDeductions + drEOYTotal.dblSAPSMPSPPSSPFunding - drEOYTotal.dblApprenticeLevyPaid + drEOYTotal.dblTaxFunding).ToString("################0.00"));
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
            }

            return dblSumOfDeductions;
        }

        /// <summary>
        /// Marks as P32 run each period from the start up to but not including the end period that
        /// still has a nonzero calculated IR return, and saves it. When start equals end, nothing
        /// is flagged. It returns false if no row was saved, otherwise the result of the last save.
        /// </summary>
        public bool SetP32RunFlag(int vintStartPayPeriod, int vintEndPayPeriod, int vintFKCompany, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = false;
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            int lngId = 0;
            try
            {
                dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                if (objEOYTotal.GetRowsByFKCompany(vintFKCompany, ref dtEOYTotal))
                {
                    foreach (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal in dtEOYTotal)
                    {
                        if ((drEOYTotal.lngMonthNumber >= vintStartPayPeriod && drEOYTotal.lngMonthNumber <= vintEndPayPeriod))
                        {
                            if ((vintStartPayPeriod != vintEndPayPeriod))
                            {
                                if (drEOYTotal.dblCalculatedIRReturns != 0 && drEOYTotal.lngMonthNumber != vintEndPayPeriod)
                                {
                                    drEOYTotal.blnP32ReportRun = true;
                                    blnReturn = objEOYTotal.SaveRow(drEOYTotal, ref lngId, ref rlsBLLError);
                                }
                            }
                        }
                    }
                }

            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }


        /// <summary>
        /// Finds earlier periods in the range, excluding the end period, that still hold a
        /// calculated IR return. It asks whether to zero them, unless a to-all answer is already
        /// set, and saves each zeroed row. The same filter (start differs from end, month in range
        /// and not the end, value nonzero) selects rows both for the question and for the update.
        /// The return value is the result of the last save, or false if none was saved.
        /// </summary>
        public bool ClearIRReturns(ref bool rblnClearIRReturnsYesToAll, ref bool rblnClearIRReturnsNoToAll,
            int vintStartPayPeriod, int vintEndPayPeriod, int vintFKCompany, string vstrCompanyName,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = false;

            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            bool ClearIRReturns = false;
            string strMessage = "";
            int lngId = 0;
            try
            {
                dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                if (objEOYTotal.GetRowsByFKCompany(vintFKCompany, ref dtEOYTotal))
                {
                    //find _dblCalcIRReturns
                    foreach (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal in dtEOYTotal)
                    {
                        if ((drEOYTotal.lngMonthNumber >= vintStartPayPeriod && drEOYTotal.lngMonthNumber <= vintEndPayPeriod))
                        {
                            if ((vintStartPayPeriod != vintEndPayPeriod))
                            {
                                if (drEOYTotal.dblCalculatedIRReturns != 0 && drEOYTotal.lngMonthNumber != vintEndPayPeriod)
                                {

                                    ClearIRReturns = true;
                                }
                            }
                        }
                    }
                    // found show message
                    if ((ClearIRReturns && !rblnClearIRReturnsYesToAll) && !rblnClearIRReturnsNoToAll)
                    {
                        // The message lists periods from start to end minus one, because the end
                        // period is excluded. For example, start 1 and end 3 reads "periods 1 to
                        // 2".
                        strMessage = "Clear the period totals for periods " + vintStartPayPeriod + " to " + (vintEndPayPeriod - 1) + Environment.NewLine + "for " + vstrCompanyName + " ?";
                        frmYesToAll frmYesToAll = new frmYesToAll();
                        frmYesToAll.mstrMessage = strMessage;
                        frmYesToAll.mstrHeader = "Clear the period totals";
                        frmYesToAll.ShowDialog();

                        if (frmYesToAll.enmMessageResponse == MessageResponse.Yes)
                        {
                            ClearIRReturns = true;
                        }
                        else if ((frmYesToAll.enmMessageResponse == MessageResponse.YesToAll))
                        {
                            ClearIRReturns = true;
                            rblnClearIRReturnsYesToAll = true;
                        }
                        else if ((frmYesToAll.enmMessageResponse == MessageResponse.No))
                        {
                            ClearIRReturns = false;
                        }
                        else if ((frmYesToAll.enmMessageResponse == MessageResponse.NoToAll))
                        {
                            ClearIRReturns = false;
                            rblnClearIRReturnsNoToAll = true;
                        }
                    }
                    else if (rblnClearIRReturnsYesToAll)
                    {
                        ClearIRReturns = true;
                    }
                    else if (rblnClearIRReturnsNoToAll)
                    {
                        // set to nothing
                        ClearIRReturns = false;
                    }
                    // The loop re-applies the filter rather than trusting the flag alone, so only
                    // rows that still qualify are zeroed and saved.
                    if (ClearIRReturns)
                    {
                        foreach (DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal in dtEOYTotal)
                        {
                            if ((drEOYTotal.lngMonthNumber >= vintStartPayPeriod && drEOYTotal.lngMonthNumber <= vintEndPayPeriod))
                            {
                                if ((vintStartPayPeriod != vintEndPayPeriod))
                                {
                                    if (drEOYTotal.dblCalculatedIRReturns != 0 && drEOYTotal.lngMonthNumber != vintEndPayPeriod)
                                    {
                                        drEOYTotal.dblCalculatedIRReturns = 0;
                                        blnReturn = objEOYTotal.SaveRow(drEOYTotal, ref lngId, ref rlsBLLError);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {

            }

            return blnReturn;
        }

        /// <summary>
        /// Writes the company's net total due, rounded to two decimals, into dblCalculatedIRReturns
        /// on its end-period EOY row. If that row does not exist, nothing happens and it returns
        /// false. A stored zero is always overwritten. A differing nonzero value is overwritten
        /// only after the user agrees or a Yes to all answer is set. It returns the result of
        /// SaveRow, or false when nothing was written.
        /// </summary>
        public bool UpdateIRReturns(ref bool rblnUpdateIRReturnsYesToAll, ref bool rblnUpdateIRReturnsNoToAll,
            double vdblNetTotalDue, int vintEndPayPeriod, int vintFKCompany, string vstrCompanyName,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = false;

            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
            DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalRow drEOYTotal;
            BRASAVEL.clsEOYTotal objEOYTotal = new BRASAVEL.clsEOYTotal();
            bool blnUpdateIR = false;
            string strMessage = "";
            int lngId = 0;

            try
            {
                dtEOYTotal = new DORVAVO.Datasets.Standard.dstEOYTotal.tblEOYTotalDataTable();
                if (objEOYTotal.GetRowsByFKCompanyAndMonthNumber(vintFKCompany, vintEndPayPeriod, ref dtEOYTotal))
                {
                    drEOYTotal = dtEOYTotal[0];
                    if ((rblnUpdateIRReturnsYesToAll))
                    {
                        blnUpdateIR = true;
                    }
                    else if ((rblnUpdateIRReturnsNoToAll))
                    {
                        blnUpdateIR = false;
                    }
                    else if ((drEOYTotal.dblCalculatedIRReturns.ToString("################0.00") != Convert.ToDouble(vdblNetTotalDue).ToString("################0.00") & drEOYTotal.dblCalculatedIRReturns != 0))
                    {
                        strMessage = "The current Calculated IR Returns for Company " + Environment.NewLine + vstrCompanyName + " in this period is  £" + Convert.ToDouble(drEOYTotal.dblCalculatedIRReturns.ToString("################0.00")) + Environment.NewLine + Environment.NewLine + "Do you want to overwrite it with £" + Convert.ToDouble(vdblNetTotalDue.ToString("################0.00")) + " ?";
                        frmYesToAll frmYesToAll = new frmYesToAll();
                        frmYesToAll.mstrMessage = strMessage;
                        frmYesToAll.mstrHeader = "Calculated IR Returns";
                        frmYesToAll.ShowDialog();

                        if (frmYesToAll.enmMessageResponse == MessageResponse.Yes)
                        {
                            blnUpdateIR = true;
                        }
                        else if ((frmYesToAll.enmMessageResponse == MessageResponse.YesToAll))
                        {
                            blnUpdateIR = true;
                            rblnUpdateIRReturnsYesToAll = true;
                        }
                        else if ((frmYesToAll.enmMessageResponse == MessageResponse.No))
                        {
                            blnUpdateIR = false;
                        }
                        else if ((frmYesToAll.enmMessageResponse == MessageResponse.NoToAll))
                        {
                            blnUpdateIR = false;
                            rblnUpdateIRReturnsNoToAll = true;
                        }
                    }
                    else if (drEOYTotal.dblCalculatedIRReturns == 0)
                    {
                        blnUpdateIR = true;
                    }
                    if (blnUpdateIR)
                    {
                        drEOYTotal.dblCalculatedIRReturns = Convert.ToDouble(vdblNetTotalDue.ToString("################0.00"));
                        blnReturn = objEOYTotal.SaveRow(drEOYTotal, ref lngId, ref rlsBLLError);
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
            }
            return blnReturn;
        }

        /// <summary>
        /// Returns true exactly when GetCountOfPayRecordsClosedByCompany returns true for the
        /// company and period range. The count it fills in is not checked here.
        /// </summary>
        public bool IsPayRecordsForCompany(int vintFKCompany, int vintStartPayPeriod, int vintEndPayPeriod)
        {
            bool functionReturnValue = false;
            BRASAVEL.clsPay objPay = new BRASAVEL.clsPay();
            int lngCount = 0;
            try
            {
                if (objPay.GetCountOfPayRecordsClosedByCompany(vintFKCompany, vintStartPayPeriod, vintEndPayPeriod, ref lngCount))
                {
                    functionReturnValue = true;
                }
                else
                {
                    functionReturnValue = false;
                }
            }

            catch (Exception exc)
            {
                throw exc;
            }

            finally
            {
            }
            return functionReturnValue;
        }

    }
}
