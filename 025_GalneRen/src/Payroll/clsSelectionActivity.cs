using GalneRen.Payroll.Enums;
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Contains Activity specific criteria that is passed between screens and reports.
    /// Inheritance is used to extend the base functionality and to enable adding this object
    /// to session through the Screen Object.
    /// Methods are used to add the specific criteria later in the process.
    /// </summary>
    public class clsSelectionActivity : GalneRen.Payroll.clsSelection
    {
        /// <summary>
        /// The lookup key is held as an int next to the string and enum forms, and nothing here
        /// keeps the three in step.
        /// </summary>
        private int _intFKLUPayFrequency;
        /// <summary>
        /// The setter does no checking.
        /// </summary>
        private string _strPayFrequency;
        /// <summary>
        /// Records which form opened the selection, so the result can be sent back to that form.
        /// </summary>
        private string _strCallingForm;
        /// <summary>
        /// The enum and the int key are set separately; a caller that sets one does not change the
        /// other.
        /// </summary>
        private GalneRen.Payroll.Enums.PayFrequency _enmPayFrequency;

        /// <summary>
        /// Gets and sets the pay frequency Code.
        /// </summary>
        public int ingFKLUPayFrequency { get { return _intFKLUPayFrequency; } set { _intFKLUPayFrequency = value; } }

        /// <summary>
        /// Gets and sets the pay frequency.
        /// </summary>
        public string strPayFrequency { get { return _strPayFrequency; } set { _strPayFrequency = value; } }

        /// <summary>
        /// Gets and sets the name of the calling form.
        /// </summary>
        public string strCallingForm { get { return _strCallingForm; } set { _strCallingForm = value; } }

        /// <summary>
        /// Gets and sets the PayFrequency Enum.
        /// </summary>
        public PayFrequency enmPayFrequency { get { return _enmPayFrequency; } set { _enmPayFrequency = value; } }
    }
}
