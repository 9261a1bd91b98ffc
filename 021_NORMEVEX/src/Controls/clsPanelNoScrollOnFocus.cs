/*
 * Supplies two small WinForms helpers: a panel that keeps its scroll position when a child control
 * takes focus, and a check of a test-mode checkbox.
 */
using System;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using BRASAVEL;
using GalneRen.Generic.Constants;

namespace NORMEVEX.Controls
{
    public class clsControl 
    {
        public clsControl()
        {
        }
    }

    public class clsPanelNoScrollOnFocus : Panel
    {
        protected override Point ScrollToControl(Control activeControl)
        {
            // Returning the current display origin instead of the child's position means a focus
            // change leaves the panel's scroll offset where it was.
            return this.DisplayRectangle.Location;
        }
    }

    public class clsCheckBox
    {
        public static bool IsTestModeSet(CheckBox chkTestMode)
        {
            bool ReturnValue = false;
            try
            {
                // True when test mode is off, in which case the checkbox is never read, or when
                // test mode is on and the box is ticked.
                if (!clsConfiguration.IsTestModeSet() || (clsConfiguration.IsTestModeSet() && chkTestMode.Checked))
                {
                    ReturnValue = true;
                }
            }
            catch (SqlException ex)
            {
                throw (ex);
            }
            catch (Exception ex)
            {
                throw (ex);
            }
            return ReturnValue;
        }
    }
}
