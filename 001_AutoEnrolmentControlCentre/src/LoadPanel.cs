/*
 * Shows the progress and outcome of a long operation inside a host form: a loading image sits
 * above four panels (status, error, warning, information) that overlap in the same area. A caller
 * sets Message1-3 and the visibility flags, or uses the three-message constructor, before the
 * control loads. The Load handler then copies them onto the labels and scales the fonts once.
 * Afterwards the caller reports the result through processComplete, through processFailed, or
 * through processMessages after assigning ErrorList. The visible panel's button then opens a
 * dialog that lists ErrorList under the title chosen by the last Display*Panel call.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;

using NORMEVEX.Design;
using BRASAVEL;

namespace AutoEnrolmentControlCentre
{
    public partial class LoadPanel : UserControl
    {
        /// <summary>
        /// Designer width of the control. resizeControls scales the fonts by the current width over
        /// this value, and only when the control is narrower.
        /// </summary>
        private float fltUserControlStartWidth = 500;
        /// <summary>
        /// Font sizes captured from the labels in populateControls before any scaling, so scaling
        /// always starts from the designer sizes.
        /// </summary>
        private float fltMessage1StartSize;
        private float fltMessage2StartSize;
        private float fltMessage3StartSize;
        private float fltErrorMessageStartSize;
        /// <summary>
        /// Height in pixels below which lblImage gets the 50x50 variant of its image instead of the
        /// large one; the designer makes lblImage 154 pixels tall.
        /// </summary>
        int intImageHeightThreshold = 140;

        /// <summary>
        /// The Load event is subscribed both in the constructor and in InitializeComponent, so
        /// LoadingPanel_Load runs twice; this flag makes the second call return at once.
        /// </summary>
        bool m_blnLoaded;

        /// <summary>
        /// Like the other backing fields below, setting this only stores the value. The labels and
        /// panels change only when the control loads or refreshControls runs.
        /// </summary>
        bool m_MessagePanelVisible;
        public bool MessagePanelVisible
        {
            get
            {
                return m_MessagePanelVisible;
            }
            set
            {
                m_MessagePanelVisible = value;
            }
        }

        string m_Message1;
        public string Message1
        {
            get
            {
                return m_Message1;
            }
            set
            {
                m_Message1 = value;
            }
        }

        string m_Message2;
        public string Message2
        {
            get
            {
                return m_Message2;
            }
            set
            {
                m_Message2 = value;
            }
        }

        string m_Message3;
        public string Message3
        {
            get
            {
                return m_Message3;
            }
            set
            {
                m_Message3 = value;
            }
        }

        bool m_ErrorPanelVisible;
        public bool ErrorPanelVisible
        {
            get
            {
                return m_ErrorPanelVisible;
            }
            set
            {
                m_ErrorPanelVisible = value;
            }
        }

        string m_ErrorMessage;
        public string ErrorMessage
        {
            get
            {
                return m_ErrorMessage;
            }
            set
            {
                m_ErrorMessage = value;
            }
        }

        /// <summary>
        /// Messages shown by the dialog and classified by processMessages. It must be assigned
        /// before processMessages is called, since the counts read it directly.
        /// </summary>
        List<BRASAVEL.clsBLLMessage> m_ErrorList;
        public List<BRASAVEL.clsBLLMessage> ErrorList
        {
            set
            {
                m_ErrorList = value;
            }
            get
            {
                return m_ErrorList;
            }
        }

        //When second button pressed to view errors, it needs to know what the form title
        //should be, be it "...Errors" or "...Warnings"
        string m_ErrorFormTitle;
        /// <summary>
        /// Overwritten by each Display*Panel method, so the dialog takes the title of whichever
        /// panel was shown last.
        /// </summary>
        public string ErrorFormTitle
        {
            set
            {
                m_ErrorFormTitle = value;
            }
            get
            {
                return m_ErrorFormTitle;
            }
        }

        /// <summary>
        /// Leaves all messages null and both visibility flags false, so the status panel is hidden
        /// at Load unless the caller sets MessagePanelVisible first.
        /// </summary>
        public LoadPanel()
        {
            this.Load += LoadingPanel_Load;

            InitializeComponent();
        }

        /// <summary>
        /// Sets the usual starting state: status panel shown, error panel hidden, with the three
        /// lines of text applied to the labels at Load.
        /// </summary>
        public LoadPanel(string strMessage1, string strMessage2, string strMessage3)
        {
            this.Load += LoadingPanel_Load;

            InitializeComponent();

            MessagePanelVisible = true;
            ErrorPanelVisible = false;
            Message1 = strMessage1;
            Message2 = strMessage2;
            Message3 = strMessage3;
        }
        
        /// <summary>
        /// Order matters: populateControls records the designer font sizes that resizeControls then
        /// multiplies, and the shared styling is applied last.
        /// </summary>
        private void LoadingPanel_Load(object sender, EventArgs e)
        {
            if (m_blnLoaded) return;
            m_blnLoaded = true;
            populateControls();
            resizeControls();
            SetFormStyle();
        }

        private void SetFormStyle()
        {
            clsDesign Design = new clsDesign();
            Design.SetFormDesign(this);
        }

        private void populateControls()
        {
            pnlStatus.Visible = MessagePanelVisible;
            pnlError.Visible = ErrorPanelVisible;

            lblMessage1.Text = Message1;
            lblMessage2.Text = Message2;
            lblMessage3.Text = Message3;

            // Read here, before resizeControls replaces the fonts, so these hold the designer
            // sizes.
            fltMessage1StartSize = lblMessage1.Font.Size;
            fltMessage2StartSize = lblMessage2.Font.Size;
            fltMessage3StartSize = lblMessage3.Font.Size;
            fltErrorMessageStartSize = lblErrorMessage.Font.Size;
        }

        private void resizeControls()
        {
            // Fonts only shrink; at 500 pixels or wider they keep the designer sizes. For a width
            // of 400 the ratio is 0.8, so lblMessage1 goes from 17 to 13.6 points. This runs once
            // at Load, not on later resizes.
            if(this.Width < fltUserControlStartWidth)
            {
                float fltUserControlCurrentWidth = this.Width;
                float fltRatio;

                fltRatio = getRatio(fltUserControlStartWidth, fltUserControlCurrentWidth);

                FontFamily fntFontFamily = new FontFamily("Segoe UI");

                lblMessage1.Font = new Font(fntFontFamily, fltRatio * fltMessage1StartSize);
                lblMessage2.Font = new Font(fntFontFamily, fltRatio * fltMessage2StartSize);
                lblMessage3.Font = new Font(fntFontFamily, fltRatio * fltMessage3StartSize);
                lblErrorMessage.Font = new Font(fntFontFamily, fltRatio * fltErrorMessageStartSize);
            }

            // lblImage is anchored on all four sides, so it gets shorter as the control does.
            // Under 140 pixels, the small animation replaces the 128x128 one.
            if(lblImage.Height < intImageHeightThreshold)
            {
                lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.AnimatedLoadingPurple_50x50;
            }
        }

        /// <summary>
        /// Current divided by original, giving a value below 1 when the control is narrower than
        /// its designer width.
        /// </summary>
        private float getRatio(float fltOriginal, float fltCurrent)
        {
            return fltCurrent / fltOriginal;
        }

        /// <summary>
        /// Unlike populateControls, this also copies ErrorMessage onto lblErrorMessage, and it
        /// leaves fonts and images untouched.
        /// </summary>
        public void refreshControls()
        {
            pnlStatus.Visible = MessagePanelVisible;
            pnlError.Visible = ErrorPanelVisible;

            lblMessage1.Text = Message1;
            lblMessage2.Text = Message2;
            lblMessage3.Text = Message3;
            lblErrorMessage.Text = ErrorMessage;
        }

        /// <summary>
        /// Sets the large image first and swaps in the small one if lblImage is short. Panel
        /// visibility is not changed, so these lines show only if the status panel is already
        /// visible.
        /// </summary>
        public void processComplete(string strMessage1, string strMessage2, string strMessage3)
        {
            lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.SuccessTickPurple_117x117;

            Message1 = strMessage1;
            this.lblMessage1.Text = Message1;
            Message2 = strMessage2;
            this.lblMessage2.Text = Message2;
            Message3 = strMessage3;
            this.lblMessage3.Text = Message3;

            if (lblImage.Height < intImageHeightThreshold)
            {
                lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.SuccessTickPurple_50x50;
            }
        }

        /// <summary>
        /// Shows the error panel in place of the status panel and keeps the flags and ErrorMessage
        /// in step, so a later refreshControls keeps this state.
        /// </summary>
        public void processFailed(string strErrorMessage)
        {
            pnlError.Visible = true;
            ErrorPanelVisible = true;
            pnlStatus.Visible = false;
            MessagePanelVisible = false;

            lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.FailureTickPurple_117x117;

            lblErrorMessage.Text = strErrorMessage;

            ErrorMessage = strErrorMessage;

            if (lblImage.Height < intImageHeightThreshold)
            {
                lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.FailureTickPurple_50x50;
            }
        }

        /// <summary>
        /// Brought to the front and the other three panels hidden because all four overlap in the
        /// same area. It also sets the dialog title used by the View Errors button.
        /// </summary>
        private void DisplayErrorPanel(string strMessageTitle)
        {
            m_ErrorFormTitle = "Errors";
            lblErrorMessage.Text = strMessageTitle;
            pnlError.BringToFront();
            pnlError.Visible = true;
            pnlInformation.Visible = false;
            pnlStatus.Visible = false;
            pnlWarning.Visible = false;
            lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.FailureTickPurple_117x117;

            if (lblImage.Height < intImageHeightThreshold)
            {
                lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.FailureTickPurple_50x50;
            }
        }

        /// <summary>
        /// Follows the same pattern as DisplayErrorPanel with the warning panel and image, and
        /// gives the dialog a title saying the operation still succeeded.
        /// </summary>
        private void DisplayWarningPanel(string strMessageTitle)
        {
            m_ErrorFormTitle = "Operation completed successfully with warnings";
            lblWarning.Text = strMessageTitle;
            pnlWarning.BringToFront();
            pnlError.Visible = false;
            pnlInformation.Visible = false;
            pnlStatus.Visible = false;
            pnlWarning.Visible = true;
            lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Warning_117x117;

            if (lblImage.Height < intImageHeightThreshold)
            {
                lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.Warning_50x50;
            }
        }

        /// <summary>
        /// Follows the same pattern for information messages, using the blue success image.
        /// </summary>
        private void DisplayInformationPanel(string strMessageTitle)
        {
            m_ErrorFormTitle = "Operation completed successfully with additional information";
            lblInformation.Text = strMessageTitle;
            pnlInformation.BringToFront();
            pnlError.Visible = false;
            pnlInformation.Visible = true;
            pnlStatus.Visible = false;
            pnlWarning.Visible = false;
            lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.SuccessTickBlue_117x117;
            
            if (lblImage.Height < intImageHeightThreshold)
            {
                lblImage.Image = global::AutoEnrolmentControlCentre.Properties.Resources.SuccessTickBlue_50x50;
            }
        }

        /// <summary>
        /// Picks one outcome by severity: any Error or Critical message shows the error panel,
        /// otherwise any Warning shows the warning panel, otherwise any Information shows the
        /// information panel. If none of these are present, it reports success, with
        /// strMessageTitle as the first line and the other two lines cleared, so an empty list
        /// shows success.
        /// </summary>
        public void processMessages(string strMessageTitle)
        {
            int intErrorCount = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Error).Count();
            int intWarningCount = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Warning).Count();
            int intInformationCount = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Information).Count();
            int intFatalCount = m_ErrorList.Where(a => a.MessageType == clsEnum.enmMessageType.Critical).Count();

            //If there are any Errors or Fatal then load the error panel
            if (intErrorCount > 0)
            {
                DisplayErrorPanel(strMessageTitle);
            }
            else if (intFatalCount > 0)
            {
                DisplayErrorPanel(strMessageTitle);
            }
            else if (intWarningCount > 0)//Else if there are any warning then load the warning panel
            {
                DisplayWarningPanel(strMessageTitle);
            }
            else if (intInformationCount > 0)//Else if there are Information then load the information panel
            {
                DisplayInformationPanel(strMessageTitle);
            }
            else//If there are no Errors, Warnings or Information then show completion
            {
                processComplete(strMessageTitle, "", "");
            }
        }

        private void btnViewErrors_Click(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnWarning_Click(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnInformation_Click(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        /// <summary>
        /// Shows the whole of m_ErrorList modally with exporting and printing enabled. Any
        /// exception while creating or showing the dialog is reported in a message box instead of
        /// escaping the click handler.
        /// </summary>
        private void DisplayErrorsForm()
        {
            try
            {
                NORMEVEX.frmDisplayErrors frmDisplayErrors = new NORMEVEX.frmDisplayErrors();

                frmDisplayErrors.blnAllowExporting = true;
                frmDisplayErrors.blnAllowPrinting = true;
                frmDisplayErrors.BLLMessages = m_ErrorList;
                frmDisplayErrors.strFormTitle = m_ErrorFormTitle;

                frmDisplayErrors.ShowDialog();
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.Message);
            }
        }

        /// <summary>
        /// The designer wires the three buttons to these _Click_1 handlers. Each one opens the same
        /// dialog, titled by whichever Display*Panel ran last.
        /// </summary>
        private void btnViewErrors_Click_1(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnInformation_Click_1(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

        private void btnWarning_Click_1(object sender, EventArgs e)
        {
            DisplayErrorsForm();
        }

    }
}
