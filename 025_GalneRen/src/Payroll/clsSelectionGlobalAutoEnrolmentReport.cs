using GalneRen.Payroll.Enums;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Selection Auto-Enrolment criteria object.
    /// </summary>
    public class clsSelectionGlobalAutoEnrolmentReport : clsSelectionGlobalReport
    {
        /// <summary>
        /// Holds the auto-enrolment history keys chosen for the report; stays null until a caller
        /// sets it, so readers must allow for null as well as an empty array.
        /// </summary>
        private int[] _intAutoEnrolHistoryPKs;

        /// <summary>
        /// Gets and sets the Auto Enrol HistoryPK. 
        /// </summary>
        public int[] intAutoEnrolHistoryPKs { get { return _intAutoEnrolHistoryPKs; } set { _intAutoEnrolHistoryPKs = value; } }

    }
}
