/*
 * Lets the user pick a start and an end monthly pay period, then print, preview or export a report
 * for that range. On load, Initialize styles the form, sets the header from mobjReportData and
 * fills both period lists. The combo helper preselects the start period, and the end period is
 * copied from it. All three action buttons go through PrepareReport, which copies the chosen
 * periods into the shared mobjSelection object. It then passes that object, the report data and
 * any printer settings picked through the header button to clsReports.RunReport. The caller must
 * set mobjSelection and mobjReportData before the form loads.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Printing;
using BRASAVEL;
using GalneRen.Payroll;
using GalneRen.Reports;
using GalneRen.Reports.Enums;
using NORMEVEX;
using NORMEVEX.Design;
using NORMEVEX.Message;
using GalneRen.Payroll.Enums;
using SolviDex.Properties;

namespace SolviDex.Forms
{
    public class frmMonthlyPayPeriod : Form
    {
        /// <summary>
        /// Selection supplied by the caller. PopulatePayPeriodsByMonth reads its company key, and
        /// PopulateSelectionObject writes the chosen periods back into this same object before each
        /// report run.
        /// </summary>
        public clsSelectionIRRemittance mobjSelection
        {
            get { return mobjSelectionValue; }
            set { mobjSelectionValue = value; }
        }
        /// <summary>
        /// Report descriptor supplied by the caller: strReportName becomes the header title, and
        /// the whole object is passed to RunReport.
        /// </summary>
        public clsMain.ReportData mobjReportData
        {
            get { return mobjReportDataValue; }
            set { mobjReportDataValue = value; }
        }
        #region Local Properties

        private List<clsBLLMessage> lsLocalBLLErrors
        {
            get { return lsLocalBLLErrorsValue; }
            set { lsLocalBLLErrorsValue = value; }
        }


        /// <summary>
        /// Printer settings passed to every report run. They stay at the field default of null
        /// until a printer dialog is confirmed with OK, then persist for the life of the form.
        /// </summary>
        private PrinterSettings mobjPrinterSettings
        {
            get { return mobjPrinterSettingsValue; }
            set { mobjPrinterSettingsValue = value; }
        }

        #endregion
        #region objects

        /// <summary>
        /// Used by every event handler to show the exceptions that reach it.
        /// </summary>
        NORMEVEX.Message.clsMessage mobjMessage = new NORMEVEX.Message.clsMessage();

        #endregion

        #region Objects
        private System.ComponentModel.IContainer components = null;
        #endregion

        #region Controls
        private System.Windows.Forms.Panel pnlFooter;
        private System.Windows.Forms.Button btnPrint;
        private System.Windows.Forms.Panel pnlHR;
        private System.Windows.Forms.Button btnPrintPreview;
        private System.Windows.Forms.Button btnClose;
        internal System.Windows.Forms.Panel pnlHeading_ph1;
        private System.Windows.Forms.Label lblHeaderTitle;
        internal System.Windows.Forms.Panel pnlStep1;
        internal System.Windows.Forms.Panel Panel5;
        internal System.Windows.Forms.Label lblPayPeriod;
        internal System.Windows.Forms.ComboBox cboStart;
        internal System.Windows.Forms.Label lblReportDescription;
        internal System.Windows.Forms.Label lblPayPeriodEnd;
        internal System.Windows.Forms.ComboBox cboEnd;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ProgressBar PrgReport;
        private System.Windows.Forms.Label lblMessage;
        internal System.Windows.Forms.Panel pnlNotification;
        internal System.Windows.Forms.LinkLabel lnkNotificationClose;
        internal System.Windows.Forms.LinkLabel lnkNotificationDetails;
        private System.Windows.Forms.Label lblNotificationDescription;
        private System.Windows.Forms.Button btnExport;
        private System.Windows.Forms.PrintDialog printDialog1;
        private System.Windows.Forms.Button btnPrinterSettings;
        #endregion

        /// <summary>
        /// Disposes the designer's component container before the base form releases its controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing 
                && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            pnlFooter = new System.Windows.Forms.Panel();
            btnExport = new System.Windows.Forms.Button();
            btnPrint = new System.Windows.Forms.Button();
            pnlHR = new System.Windows.Forms.Panel();
            btnPrintPreview = new System.Windows.Forms.Button();
            btnClose = new System.Windows.Forms.Button();
            pnlHeading_ph1 = new System.Windows.Forms.Panel();
            lblHeaderTitle = new System.Windows.Forms.Label();
            pnlStep1 = new System.Windows.Forms.Panel();
            Panel5 = new System.Windows.Forms.Panel();
            lblPayPeriodEnd = new System.Windows.Forms.Label();
            cboEnd = new System.Windows.Forms.ComboBox();
            lblPayPeriod = new System.Windows.Forms.Label();
            cboStart = new System.Windows.Forms.ComboBox();
            lblReportDescription = new System.Windows.Forms.Label();
            label1 = new System.Windows.Forms.Label();
            PrgReport = new System.Windows.Forms.ProgressBar();
            lblMessage = new System.Windows.Forms.Label();
            pnlNotification = new System.Windows.Forms.Panel();
            lnkNotificationClose = new System.Windows.Forms.LinkLabel();
            lnkNotificationDetails = new System.Windows.Forms.LinkLabel();
            lblNotificationDescription = new System.Windows.Forms.Label();
            printDialog1 = new System.Windows.Forms.PrintDialog();
            btnPrinterSettings = new System.Windows.Forms.Button();
            pnlFooter.SuspendLayout();
            pnlHeading_ph1.SuspendLayout();
            pnlStep1.SuspendLayout();
            Panel5.SuspendLayout();
            pnlNotification.SuspendLayout();
            SuspendLayout();
            //
            // pnlFooter
            //
            pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke;
            pnlFooter.Controls.Add(btnExport);
            pnlFooter.Controls.Add(btnPrint);
            pnlFooter.Controls.Add(pnlHR);
            pnlFooter.Controls.Add(btnPrintPreview);
            pnlFooter.Controls.Add(btnClose);
            pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            pnlFooter.Location = new System.Drawing.Point(0, 367);
            pnlFooter.Name = "pnlFooter";
            pnlFooter.Size = new System.Drawing.Size(696, 80);
            pnlFooter.TabIndex = 86;
            //
            // btnExport
            //
            btnExport.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            btnExport.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            btnExport.Cursor = System.Windows.Forms.Cursors.Hand;
            btnExport.FlatAppearance.BorderSize = 0;
            btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            btnExport.Font = new System.Drawing.Font("Segoe UI", 12F);
            btnExport.ForeColor = System.Drawing.Color.White;
            btnExport.Location = new System.Drawing.Point(12, 20);
            btnExport.Name = "btnExport";
            btnExport.Size = new System.Drawing.Size(125, 42);
            btnExport.TabIndex = 15;
            btnExport.Tag = "MainAction";
            btnExport.Text = "Export";
            btnExport.UseVisualStyleBackColor = false;
            btnExport.Click += new System.EventHandler(btnExport_Click);
            //
            // btnPrint
            //
            btnPrint.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            btnPrint.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            btnPrint.Cursor = System.Windows.Forms.Cursors.Hand;
            btnPrint.FlatAppearance.BorderSize = 0;
            btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            btnPrint.Font = new System.Drawing.Font("Segoe UI", 12F);
            btnPrint.ForeColor = System.Drawing.Color.White;
            btnPrint.Location = new System.Drawing.Point(143, 20);
            btnPrint.Name = "btnPrint";
            btnPrint.Size = new System.Drawing.Size(125, 42);
            btnPrint.TabIndex = 14;
            btnPrint.Tag = "MainAction";
            btnPrint.Text = "Print";
            btnPrint.UseVisualStyleBackColor = false;
            btnPrint.Click += new System.EventHandler(btnPrint_Click);
            //
            // pnlHR
            //
            pnlHR.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            pnlHR.BackColor = System.Drawing.Color.LightGray;
            pnlHR.Location = new System.Drawing.Point(-11, 2);
            pnlHR.Name = "pnlHR";
            pnlHR.Size = new System.Drawing.Size(728, 1);
            pnlHR.TabIndex = 13;
            pnlHR.Tag = "horizontalrule";
            //
            // btnPrintPreview
            //
            btnPrintPreview.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            btnPrintPreview.BackColor = System.Drawing.Color.FromArgb(68, 142, 239);
            btnPrintPreview.Cursor = System.Windows.Forms.Cursors.Hand;
            btnPrintPreview.FlatAppearance.BorderSize = 0;
            btnPrintPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            btnPrintPreview.Font = new System.Drawing.Font("Segoe UI", 12F);
            btnPrintPreview.ForeColor = System.Drawing.Color.White;
            btnPrintPreview.Location = new System.Drawing.Point(274, 20);
            btnPrintPreview.Name = "btnPrintPreview";
            btnPrintPreview.Size = new System.Drawing.Size(125, 42);
            btnPrintPreview.TabIndex = 11;
            btnPrintPreview.Tag = "MainAction";
            btnPrintPreview.Text = "Print Preview";
            btnPrintPreview.UseVisualStyleBackColor = false;
            btnPrintPreview.Click += new System.EventHandler(btnPrintPreview_Click);
            //
            // btnClose
            //
            btnClose.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            btnClose.BackColor = System.Drawing.Color.White;
            btnClose.Cursor = System.Windows.Forms.Cursors.Hand;
            btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(132, 45, 145);
            btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            btnClose.Font = new System.Drawing.Font("Segoe UI", 12F);
            btnClose.ForeColor = System.Drawing.Color.FromArgb(132, 45, 145);
            btnClose.Location = new System.Drawing.Point(556, 20);
            btnClose.Name = "btnClose";
            btnClose.Size = new System.Drawing.Size(125, 42);
            btnClose.TabIndex = 7;
            btnClose.Tag = "CancelAction";
            btnClose.Text = "Close";
            btnClose.UseVisualStyleBackColor = false;
            btnClose.Click += new System.EventHandler(btnClose_Click);
            //
            // pnlHeading_ph1
            //
            pnlHeading_ph1.BackColor = System.Drawing.Color.FromArgb(128, 41, 143);
            pnlHeading_ph1.Controls.Add(btnPrinterSettings);
            pnlHeading_ph1.Controls.Add(lblHeaderTitle);
            pnlHeading_ph1.Dock = System.Windows.Forms.DockStyle.Top;
            pnlHeading_ph1.Location = new System.Drawing.Point(0, 0);
            pnlHeading_ph1.Name = "pnlHeading_ph1";
            pnlHeading_ph1.Size = new System.Drawing.Size(696, 77);
            pnlHeading_ph1.TabIndex = 87;
            //
            // lblHeaderTitle
            //
            lblHeaderTitle.AutoSize = true;
            lblHeaderTitle.BackColor = System.Drawing.Color.Transparent;
            lblHeaderTitle.Font = new System.Drawing.Font("Segoe UI", 19F);
            lblHeaderTitle.ForeColor = System.Drawing.Color.White;
            lblHeaderTitle.Location = new System.Drawing.Point(12, 18);
            lblHeaderTitle.Name = "lblHeaderTitle";
            lblHeaderTitle.Size = new System.Drawing.Size(104, 36);
            lblHeaderTitle.TabIndex = 26;
            lblHeaderTitle.Tag = "headertitle";
            lblHeaderTitle.Text = "Reports";
            //
            // pnlStep1
            //
            pnlStep1.Anchor = (System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            pnlStep1.Controls.Add(Panel5);
            pnlStep1.Controls.Add(lblReportDescription);
            pnlStep1.Location = new System.Drawing.Point(18, 125);
            pnlStep1.Name = "pnlStep1";
            pnlStep1.Size = new System.Drawing.Size(600, 91);
            pnlStep1.TabIndex = 88;
            //
            // Panel5
            //
            Panel5.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            Panel5.Controls.Add(lblPayPeriodEnd);
            Panel5.Controls.Add(cboEnd);
            Panel5.Controls.Add(lblPayPeriod);
            Panel5.Controls.Add(cboStart);
            Panel5.Location = new System.Drawing.Point(73, 42);
            Panel5.Name = "Panel5";
            Panel5.Size = new System.Drawing.Size(457, 55);
            Panel5.TabIndex = 24;
            //
            // lblPayPeriodEnd
            //
            lblPayPeriodEnd.Anchor = (System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            lblPayPeriodEnd.AutoSize = true;
            lblPayPeriodEnd.Font = new System.Drawing.Font("Segoe UI", 11F);
            lblPayPeriodEnd.Location = new System.Drawing.Point(216, 26);
            lblPayPeriodEnd.Name = "lblPayPeriodEnd";
            lblPayPeriodEnd.Size = new System.Drawing.Size(34, 20);
            lblPayPeriodEnd.TabIndex = 9;
            lblPayPeriodEnd.Tag = "controltitle";
            lblPayPeriodEnd.Text = "End";
            //
            // cboEnd
            //
            cboEnd.Anchor = (System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            cboEnd.FormattingEnabled = true;
            cboEnd.Location = new System.Drawing.Point(269, 24);
            cboEnd.Name = "cboEnd";
            cboEnd.Size = new System.Drawing.Size(43, 21);
            cboEnd.TabIndex = 8;
            //
            // lblPayPeriod
            //
            lblPayPeriod.Anchor = (System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            lblPayPeriod.AutoSize = true;
            lblPayPeriod.Font = new System.Drawing.Font("Segoe UI", 11F);
            lblPayPeriod.Location = new System.Drawing.Point(-2, 26);
            lblPayPeriod.Name = "lblPayPeriod";
            lblPayPeriod.Size = new System.Drawing.Size(114, 20);
            lblPayPeriod.TabIndex = 5;
            lblPayPeriod.Tag = "";
            lblPayPeriod.Text = "Pay Period Start";
            //
            // cboStart
            //
            cboStart.Anchor = (System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            cboStart.FormattingEnabled = true;
            cboStart.Location = new System.Drawing.Point(148, 24);
            cboStart.Name = "cboStart";
            cboStart.Size = new System.Drawing.Size(47, 21);
            cboStart.TabIndex = 7;
            //
            // lblReportDescription
            //
            lblReportDescription.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            lblReportDescription.AutoSize = true;
            lblReportDescription.Font = new System.Drawing.Font("Segoe UI", 12.75F);
            lblReportDescription.Location = new System.Drawing.Point(71, 18);
            lblReportDescription.Name = "lblReportDescription";
            lblReportDescription.Size = new System.Drawing.Size(515, 23);
            lblReportDescription.TabIndex = 23;
            lblReportDescription.Tag = "h4";
            lblReportDescription.Text = "Which monthly period are you printing the HMRC Remittance for?";
            //
            // label1
            //
            label1.AutoSize = true;
            label1.Font = new System.Drawing.Font("Segoe UI", 12F);
            label1.Location = new System.Drawing.Point(87, 254);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(282, 21);
            label1.TabIndex = 25;
            label1.Text = "RTI will not be automatically submitted.";
            //
            // PrgReport
            //
            PrgReport.Location = new System.Drawing.Point(91, 288);
            PrgReport.Name = "PrgReport";
            PrgReport.Size = new System.Drawing.Size(513, 26);
            PrgReport.TabIndex = 89;
            PrgReport.Visible = false;
            //
            // lblMessage
            //
            lblMessage.AutoSize = true;
            lblMessage.Font = new System.Drawing.Font("Segoe UI", 12F);
            lblMessage.Location = new System.Drawing.Point(89, 331);
            lblMessage.Name = "lblMessage";
            lblMessage.Size = new System.Drawing.Size(131, 21);
            lblMessage.TabIndex = 90;
            lblMessage.Text = "Processing ..............";
            lblMessage.Visible = false;
            //
            // pnlNotification
            //
            pnlNotification.Anchor = (System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            pnlNotification.BackColor = System.Drawing.Color.DodgerBlue;
            pnlNotification.Controls.Add(lnkNotificationClose);
            pnlNotification.Controls.Add(lnkNotificationDetails);
            pnlNotification.Controls.Add(lblNotificationDescription);
            pnlNotification.Location = new System.Drawing.Point(0, 77);
            pnlNotification.Name = "pnlNotification";
            pnlNotification.Size = new System.Drawing.Size(696, 42);
            pnlNotification.TabIndex = 105;
            pnlNotification.Visible = false;
            //
            // lnkNotificationClose
            //
            lnkNotificationClose.ActiveLinkColor = System.Drawing.Color.White;
            lnkNotificationClose.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            lnkNotificationClose.AutoSize = true;
            lnkNotificationClose.DisabledLinkColor = System.Drawing.Color.White;
            lnkNotificationClose.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            lnkNotificationClose.ForeColor = System.Drawing.Color.White;
            lnkNotificationClose.LinkColor = System.Drawing.Color.White;
            lnkNotificationClose.Location = new System.Drawing.Point(618, 12);
            lnkNotificationClose.Name = "lnkNotificationClose";
            lnkNotificationClose.Size = new System.Drawing.Size(46, 20);
            lnkNotificationClose.TabIndex = 3;
            lnkNotificationClose.TabStop = true;
            lnkNotificationClose.Text = "Close";
            lnkNotificationClose.LinkClicked += new LinkLabelLinkClickedEventHandler(lnkNotificationClose_LinkClicked);
            //
            // lnkNotificationDetails
            //
            lnkNotificationDetails.ActiveLinkColor = System.Drawing.Color.White;
            lnkNotificationDetails.AutoSize = true;
            lnkNotificationDetails.DisabledLinkColor = System.Drawing.Color.White;
            lnkNotificationDetails.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            lnkNotificationDetails.ForeColor = System.Drawing.Color.White;
            lnkNotificationDetails.LinkColor = System.Drawing.Color.White;
            lnkNotificationDetails.Location = new System.Drawing.Point(271, 12);
            lnkNotificationDetails.Name = "lnkNotificationDetails";
            lnkNotificationDetails.Size = new System.Drawing.Size(162, 20);
            lnkNotificationDetails.TabIndex = 2;
            lnkNotificationDetails.TabStop = true;
            lnkNotificationDetails.Text = "lnkNotificationDetails";
            lnkNotificationDetails.LinkClicked += new LinkLabelLinkClickedEventHandler(lnkNotificationDetails_LinkClicked);
            //
            // lblNotificationDescription
            //
            lblNotificationDescription.AutoSize = true;
            lblNotificationDescription.Font = new System.Drawing.Font("Segoe UI", 11F, System.Drawing.FontStyle.Bold);
            lblNotificationDescription.ForeColor = System.Drawing.Color.White;
            lblNotificationDescription.Location = new System.Drawing.Point(18, 12);
            lblNotificationDescription.Name = "lblNotificationDescription";
            lblNotificationDescription.Size = new System.Drawing.Size(190, 20);
            lblNotificationDescription.TabIndex = 1;
            lblNotificationDescription.Tag = "nostyle";
            lblNotificationDescription.Text = "lblNotificationDescription";
            //
            // printDialog1
            //
            printDialog1.UseEXDialog = true;
            //
            // btnPrinterSettings
            //
            btnPrinterSettings.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            btnPrinterSettings.BackColor = System.Drawing.Color.White;
            btnPrinterSettings.Cursor = System.Windows.Forms.Cursors.Hand;
            btnPrinterSettings.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(100, 100, 100);
            btnPrinterSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            btnPrinterSettings.Font = new System.Drawing.Font("Segoe UI", 12F);
            btnPrinterSettings.ForeColor = System.Drawing.Color.White;
            btnPrinterSettings.Location = new System.Drawing.Point(641, 18);
            btnPrinterSettings.Name = "btnPrinterSettings";
            btnPrinterSettings.Size = new System.Drawing.Size(40, 40);
            btnPrinterSettings.TabIndex = 95;
            btnPrinterSettings.Tag = "nostyle";
            btnPrinterSettings.UseVisualStyleBackColor = false;
            btnPrinterSettings.Click += new System.EventHandler(btnPrinterSettings_Click);
            //
            // frmMonthlyPayPeriod
            //
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(696, 447);
            Controls.Add(pnlNotification);
            Controls.Add(lblMessage);
            Controls.Add(PrgReport);
            Controls.Add(label1);
            Controls.Add(pnlStep1);
            Controls.Add(pnlHeading_ph1);
            Controls.Add(pnlFooter);
            Name = "frmMonthlyPayPeriod";
            Text = "frmMonthlyPayPeriod";
            Load += new System.EventHandler(frmMonthlyPayPeriod_Load);
            FormClosing += new FormClosingEventHandler(frmMonthlyPayPeriod_FormClosing);
            pnlFooter.ResumeLayout(false);
            pnlHeading_ph1.ResumeLayout(false);
            pnlHeading_ph1.PerformLayout();
            pnlStep1.ResumeLayout(false);
            pnlStep1.PerformLayout();
            Panel5.ResumeLayout(false);
            Panel5.PerformLayout();
            pnlNotification.ResumeLayout(false);
            pnlNotification.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }
        
        #endregion

        #region User Methods

        public frmMonthlyPayPeriod()
        {
            InitializeComponent();
            InitialiseControls();
        }

        private void InitialiseControls()
        {

        }

        /// <summary>
        /// Called from the Load handler, so any exception here, including one from a missing
        /// mobjReportData or mobjSelection, is shown by DisplayExceptionError. The form still
        /// opens, possibly with the period lists unfilled.
        /// </summary>
        internal bool Initialize()
        {

            clsDesign mobjDesign = new clsDesign();
            bool functionReturnValue = false;


            try
            {
                functionReturnValue = true;
                mobjDesign.SetFormDesign(this);
                this.btnPrinterSettings.Image = Properties.Resources.PrintIcon;
                // lsLocalBLLErrors is created only after this returns, so a failure here leaves it
                // unset.
                PopulateForm();
                lsLocalBLLErrors = new List<clsBLLMessage>();

                return functionReturnValue;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }
        }

        internal bool PopulateForm()
        {
            clsReports mobjReports = new clsReports();
            string strErrorMessage;
            bool functionReturnValue = false;

            strErrorMessage = "";

            try
            {
                functionReturnValue = true;

                // The header shows the name of the report being run, replacing the designer's
                // placeholder title.
                lblHeaderTitle.Text = mobjReportData.strReportName;


                this.Text = strErrorMessage;

                PopulatePayPeriodsByMonth();

                return functionReturnValue;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }
        }

        /// <summary>
        /// Fills both lists with monthly pay periods through one clsComboBox helper, switching its
        /// cboControl between them.
        /// </summary>
        private bool PopulatePayPeriodsByMonth()
        {
            bool functionReturnValue = false;
            NORMEVEX.clsComboBox mobjCombo = new NORMEVEX.clsComboBox();
            PayFrequency enmPayFrequency = PayFrequency.PayFrequencyMonthly;
            clsSelectionIRRemittance udtSelection = new clsSelectionIRRemittance();

            try
            {
                functionReturnValue = false;

                mobjCombo.cboControl = cboEnd;
                mobjCombo.PopulatePayPeriods(mobjCombo, enmPayFrequency);

                // cboStart is assigned last, so the helper still points at it when
                // SetPopularPayPeriod runs, and only the start list gets the preselected period.
                mobjCombo.cboControl = cboStart;
                mobjCombo.PopulatePayPeriods(mobjCombo, enmPayFrequency);


                // A fresh selection carries just the company key and the monthly frequency, so the
                // helper's lookup neither sees nor changes the form's own mobjSelection.
                udtSelection.intFKCompany = mobjSelection.intFKCompany;
                udtSelection.enmPayFrequency = enmPayFrequency;
                mobjCombo.SetPopularPayPeriod(mobjCombo, udtSelection);

                // Copying the start text makes the default range a single month, e.g. a start of 4
                // gives an end of 4.
                cboEnd.Text = cboStart.Text;

                functionReturnValue = true;
                return functionReturnValue;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }

        }

        private void frmMonthlyPayPeriod_Load(object sender, System.EventArgs e)
        {
            try
            {
                Initialize();

            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }

        private void btnClose_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Each action handler builds a new error list, so errors from an earlier run never carry
        /// over.
        /// </summary>
        private void btnPrint_Click(object sender, System.EventArgs e)
        {

            List<clsBLLMessage> lsBLLErrors = new List<clsBLLMessage>();

            try
            {

                if (ValidateForm())
                {


                    // mobjPrinterSettings is still null here if no printer has been chosen through
                    // the dialog.
                    PrepareReport(ReportAction.Print, mobjPrinterSettings, ref lsBLLErrors);

                }

            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }

        internal bool ValidateForm()
        {
            bool functionReturnValue = true;
            try
            {


                return functionReturnValue;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }
        }

        private void btnPrintPreview_Click(object sender, System.EventArgs e)
        {

            try
            {

                List<clsBLLMessage> lsBLLErrors = new List<clsBLLMessage>();

                if (ValidateForm())
                {


                    // Same flow as printing; only the action value passed to RunReport differs.
                    PrepareReport(ReportAction.PrintPreview, mobjPrinterSettings, ref lsBLLErrors);

                }

            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }

        /// <summary>
        /// Shared by print, preview and export, with vintReportAction choosing which one runs. It
        /// returns true whenever no exception escapes, and the callers shown ignore the result.
        /// </summary>
        internal bool PrepareReport(ReportAction vintReportAction, PrinterSettings vobjPrinterSettings, ref List<clsBLLMessage> rlsBLLError)
        {
            clsReports mobjReports = new clsReports();
            bool functionReturnValue = true;

            try
            {
                // Hides the previous export message so a new run starts with a clear status line.
                lblMessage.Visible = false;

                // Must run before RunReport so that mobjSelection carries the periods currently
                // selected in the combos.
                PopulateSelectionObject();

                // The progress bar and label are passed by reference so RunReport can update them
                // during the run. Any business errors it collects come back in rlsBLLError.
                mobjReports.RunReport(ref PrgReport, ref lblMessage, mobjSelection, mobjReportData, vintReportAction, vobjPrinterSettings, ref rlsBLLError);

                if (rlsBLLError.Count > 0)
                {
                    NORMEVEX.frmDisplayErrors mfrmDisplayErrors;
                    // Shown non-modally with Show, so this method returns while the error list is
                    // still on screen.
                    mfrmDisplayErrors = new NORMEVEX.frmDisplayErrors("Errors", false, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, rlsBLLError);
                    mfrmDisplayErrors.Show();
                }
                else
                {
                    // Only an export gets a completion note; print and preview show nothing more
                    // here.
                    if (vintReportAction == ReportAction.Export)
                    {
                        lblMessage.Visible = true;
                        lblMessage.Text = "Export completed";
                    }
                }







                return functionReturnValue;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }
        }

        /// <summary>
        /// Converts each combo's selected item to an integer period, e.g. a selected item of "7" in
        /// cboStart sets intStartPayPeriod to 7.
        /// </summary>
        internal bool PopulateSelectionObject()
        {
            string[] strName = new string[3];
            bool functionReturnValue = true;

            try
            {

                // With no selection, the value already in mobjSelection is kept rather than
                // cleared.
                if (!(cboStart.SelectedItem == null))
                {
                    // Item text that is not numeric makes int.Parse throw a FormatException, which
                    // reaches the click handler's DisplayExceptionError.
                    mobjSelection.intStartPayPeriod = int.Parse(cboStart.SelectedItem.ToString());
                }

                if (!(cboEnd.SelectedItem == null))
                {
                    mobjSelection.intEndPayPeriod = int.Parse(cboEnd.SelectedItem.ToString());
                }

                return functionReturnValue;

            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
            }
        }

        private void frmMonthlyPayPeriod_FormClosing(object sender, FormClosingEventArgs e)
        {

        }

        private void lnkNotificationClose_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {

        }

        private void lnkNotificationDetails_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {

        }

        private void btnExport_Click(object sender, System.EventArgs e)
        {

            List<clsBLLMessage> lsBLLErrors = new List<clsBLLMessage>();

            try
            {

                if (ValidateForm())
                {


                    // Export uses the same path; on success without errors, PrepareReport shows
                    // the completion message.
                    PrepareReport(ReportAction.Export, mobjPrinterSettings, ref lsBLLErrors);

                }

            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }
        #endregion

        /// <summary>
        /// Uses the same printer-dialog logic as btnPrinterSettings_Click.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            try
            { 
                if (printDialog1.ShowDialog() == DialogResult.OK)
                {
                    mobjPrinterSettings = printDialog1.PrinterSettings;
                }

            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }

        /// <summary>
        /// Backing fields for the properties above; they hold the form's state between events.
        /// </summary>
        private clsSelectionIRRemittance mobjSelectionValue;
        private clsMain.ReportData mobjReportDataValue;
        private List<clsBLLMessage> lsLocalBLLErrorsValue;
        private PrinterSettings mobjPrinterSettingsValue;

        /// <summary>
        /// Opens the print dialog. Only OK replaces mobjPrinterSettings, so Cancel keeps whatever
        /// was chosen before, or null if nothing was.
        /// </summary>
        private void btnPrinterSettings_Click(object sender, EventArgs e)
        {
            try
            {
                if (printDialog1.ShowDialog() == DialogResult.OK)
                {
                    mobjPrinterSettings = printDialog1.PrinterSettings;
                }

            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }

    }
}
