using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using BRASAVEL;

namespace NORMEVEX
{
    /// <summary>
    /// The coloured notification strip at the top of a form: a description label, a details link
    /// that lists the business-layer messages in frmDisplayErrors, and a close link. Show fills and
    /// shows it; the details link shows only when there are messages. The colour follows
    /// enmErrorLevel, or red when a message is an error. The strip keeps its designed width unless
    /// the caller sets intWidth (less a scroll bar's width when blnScrollBar is set).
    /// </summary>
    public class clsNotificationPanel
    {
        // Forms make a new object for each notification over the same links, so the links are
        // joined once, to static handlers that act for the object that showed last.
        private static ConditionalWeakTable<LinkLabel, clsNotificationPanel> mtblCurrent = new ConditionalWeakTable<LinkLabel, clsNotificationPanel>();

        private Label _lblDescription;
        private LinkLabel _lnkDetails;
        private LinkLabel _lnkClose;
        private List<clsBLLMessage> _lsBLLMessages = new List<clsBLLMessage>();

        public Control ctrlParent;
        public Panel pnlControl;
        public int intWidth;
        public bool blnScrollBar;
        public clsEnum.enmMessageType enmErrorLevel = clsEnum.enmMessageType.Information;

        public clsNotificationPanel(ref Panel rpnlControl, Label vlblDescription, LinkLabel vlnkDetails, LinkLabel vlnkClose, Control vctrlParent)
        {
            pnlControl = rpnlControl;
            _lblDescription = vlblDescription;
            _lnkDetails = vlnkDetails;
            _lnkClose = vlnkClose;
            ctrlParent = vctrlParent;
            intWidth = rpnlControl.Width;

            foreach (LinkLabel lnkTemp in new[] { _lnkDetails, _lnkClose })
            {
                mtblCurrent.Remove(lnkTemp);
                mtblCurrent.Add(lnkTemp, this);
            }
            _lnkDetails.LinkClicked -= lnkDetails_LinkClicked;
            _lnkDetails.LinkClicked += lnkDetails_LinkClicked;
            _lnkClose.LinkClicked -= lnkClose_LinkClicked;
            _lnkClose.LinkClicked += lnkClose_LinkClicked;
        }

        public bool Show(string vstrDescription, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnReturn = true;
            clsEnum.enmMessageType enmLevel = enmErrorLevel;

            try
            {
                _lsBLLMessages = rlsBLLMessages ?? new List<clsBLLMessage>();

                if (!IsError(enmLevel) && _lsBLLMessages.Exists(o => IsError(o.MessageType)))
                {
                    enmLevel = clsEnum.enmMessageType.Error;
                }

                _lblDescription.Text = vstrDescription;
                _lnkDetails.Left = _lblDescription.Right + 6;
                _lnkDetails.Visible = _lsBLLMessages.Count > 0;

                pnlControl.BackColor = GetColour(enmLevel);
                pnlControl.Width = intWidth - (blnScrollBar ? SystemInformation.VerticalScrollBarWidth : 0);
                if (ctrlParent is ScrollableControl && ((ScrollableControl)ctrlParent).AutoScroll)
                {
                    // The strip sits at the top of the parent: scroll back up so it can be seen.
                    ((ScrollableControl)ctrlParent).AutoScrollPosition = new Point(0, 0);
                }
                pnlControl.Visible = true;
                pnlControl.BringToFront();
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public void Hide()
        {
            pnlControl.Visible = false;
        }

        private static bool IsError(clsEnum.enmMessageType venmMessageType)
        {
            return venmMessageType == clsEnum.enmMessageType.Urgent || venmMessageType == clsEnum.enmMessageType.Critical || venmMessageType == clsEnum.enmMessageType.Error;
        }

        private static Color GetColour(clsEnum.enmMessageType venmMessageType)
        {
            switch (venmMessageType)
            {
                case clsEnum.enmMessageType.Urgent:
                case clsEnum.enmMessageType.Critical:
                case clsEnum.enmMessageType.Error:
                    return Color.Firebrick;
                case clsEnum.enmMessageType.Warning:
                    return Color.DarkOrange;
                case clsEnum.enmMessageType.Success:
                    return Color.SeaGreen;
                default:
                    return Color.DodgerBlue;
            }
        }

        private static void lnkDetails_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            clsNotificationPanel objPanel;

            if (mtblCurrent.TryGetValue((LinkLabel)sender, out objPanel))
            {
                using (frmDisplayErrors frmErrors = new frmDisplayErrors(objPanel._lblDescription.Text, true, true, GalneRen.Payroll.Enums.VariantType.TALMEVIK, objPanel._lsBLLMessages))
                {
                    frmErrors.ShowDialog();
                }
            }
        }

        private static void lnkClose_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            clsNotificationPanel objPanel;

            if (mtblCurrent.TryGetValue((LinkLabel)sender, out objPanel))
            {
                objPanel.pnlControl.Visible = false;
            }
        }
    }
}
