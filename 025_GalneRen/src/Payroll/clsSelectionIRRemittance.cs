using GalneRen.Payroll.Enums;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Contains JuniorRemittance Recovery specific criteria that is passed between screens and reports.
    /// </summary>
    public class clsSelectionIRRemittance : GalneRen.Payroll.clsSelection
    {
        /// <summary>
        /// The SMP amounts are stored as float despite the dbl prefix, so values carry single
        /// precision; converting to double can show rounding digits.
        /// </summary>
        private float _dblSMPSERReclaim;
        /// <summary>
        /// The amounts are stored as passed; nothing here rounds them.
        /// </summary>
        private float _dblSMPSERNIComp;
        /// <summary>
        /// Reclaim and NI compensation are held apart for each SER case because the remittance
        /// shows them separately.
        /// </summary>
        private float _dblSMPNoSERReclaim;
        /// <summary>
        /// Defaults to 0 until set.
        /// </summary>
        private float _dblSMPNoSERNIComp;
        /// <summary>
        /// A list of company keys held in one string; the format is set by whoever fills it.
        /// </summary>
        private string _strCompanyPKs;
        /// <summary>
        /// Key of the user running the remittance; defaults to 0.
        /// </summary>
        private int _intFKUser;

        /// <summary>
        /// Gets and sets SMP (SER Reclaim) value.
        /// </summary>
        public float dblSMPSERReclaim { get { return _dblSMPSERReclaim; } set { _dblSMPSERReclaim = value; } }

        /// <summary>
        /// Gets and sets SMP (SER NIC) value.
        /// </summary>
        public float dblSMPSERNIComp { get { return _dblSMPSERNIComp; } set { _dblSMPSERNIComp = value; } }

        /// <summary>
        /// Gets and sets SMP (No SER Reclaim) value.
        /// </summary>
        public float dblSMPNoSERReclaim { get { return _dblSMPNoSERReclaim; } set { _dblSMPNoSERReclaim = value; } }

        /// <summary>
        /// Gets and sets SMP (No SER NIC) value.
        /// </summary>
        public float dblSMPNoSERNIComp { get { return _dblSMPNoSERNIComp; } set { _dblSMPNoSERNIComp = value; } }

        /// <summary>
        /// Gets and sets the selected company PK 
        /// </summary>
        public string strCompanyPKs { get { return _strCompanyPKs; } set { _strCompanyPKs = value; } }

        /// <summary>
        /// Gets and sets the FK User PK 
        /// </summary>
        public int intFKUser { get { return _intFKUser; } set { _intFKUser = value; } }

    }
}
