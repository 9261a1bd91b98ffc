using System;
using System.Windows.Forms;

namespace NORMEVEX
{
    /// <summary>
    /// Marks a form dirty when the user edits it: SetDirtyHandler joins the change events of the
    /// input controls on the form (and inside its panels) to one handler, which enables the
    /// footer's main-action buttons (Tag "MainAction", e.g. Save or Update). Callers attach it
    /// after the form is filled, so only later edits count.
    /// </summary>
    public class clsDirtyHandler
    {
        private Control _pnlFooter;

        public clsDirtyHandler(Control vpnlFooter)
        {
            _pnlFooter = vpnlFooter;
        }

        public bool SetDirtyHandler(Control vctlParent)
        {
            bool blnReturn = true;

            try
            {
                foreach (Control ctlTemp in vctlParent.Controls)
                {
                    // The footer's own buttons are what the handler enables, not what it watches.
                    if (ctlTemp == _pnlFooter)
                    {
                        continue;
                    }

                    if (ctlTemp is TextBoxBase)
                    {
                        ctlTemp.TextChanged += Control_Changed;
                    }
                    else if (ctlTemp is ComboBox)
                    {
                        ((ComboBox)ctlTemp).SelectedIndexChanged += Control_Changed;
                    }
                    else if (ctlTemp is ListBox)
                    {
                        ((ListBox)ctlTemp).SelectedIndexChanged += Control_Changed;
                    }
                    else if (ctlTemp is CheckBox)
                    {
                        ((CheckBox)ctlTemp).CheckedChanged += Control_Changed;
                    }
                    else if (ctlTemp is RadioButton)
                    {
                        ((RadioButton)ctlTemp).CheckedChanged += Control_Changed;
                    }
                    else if (ctlTemp is DateTimePicker)
                    {
                        ((DateTimePicker)ctlTemp).ValueChanged += Control_Changed;
                    }
                    else if (ctlTemp is NumericUpDown)
                    {
                        ((NumericUpDown)ctlTemp).ValueChanged += Control_Changed;
                    }
                    else if (ctlTemp is DataGridView)
                    {
                        ((DataGridView)ctlTemp).CellValueChanged += Control_Changed;
                    }
                    else if (ctlTemp.HasChildren)
                    {
                        SetDirtyHandler(ctlTemp);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        private void Control_Changed(object sender, EventArgs e)
        {
            foreach (Control ctlTemp in _pnlFooter.Controls)
            {
                if (ctlTemp is Button && Convert.ToString(ctlTemp.Tag) == "MainAction")
                {
                    ctlTemp.Enabled = true;
                }
            }
        }
    }
}
