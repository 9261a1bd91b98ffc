using GalneRen.Payroll.Enums;
using System;
using System.Data.SqlClient;
using System.Windows.Forms;
namespace GalneRen.Payroll
{
    /// <summary>
    /// Contains AE Health Check specific criteria that is passed between screens and reports.
    /// </summary>
    public class clsSelectionAEHealthCheck : GalneRen.Payroll.clsSelection
    {
        /// <summary>
        /// Unset DateTime fields stay at DateTime.MinValue, so consumers must treat that value as
        /// no date.
        /// </summary>
        private DateTime _dtmDutyStart;
        /// <summary>
        /// Contractual enrolment date used as a health check criterion.
        /// </summary>
        private DateTime _dtmContractualEnrolment;
        /// <summary>
        /// Worker postponement date; MinValue when no postponement is set.
        /// </summary>
        private DateTime _dtmWorkerPostponeDate;
        /// <summary>
        /// Pension end date; MinValue when none is set.
        /// </summary>
        private DateTime _dtmPensionEndDate;
        /// <summary>
        /// Jobholder opt-out date; MinValue when no opt-out is set.
        /// </summary>
        private DateTime _dtmJobholderOptOut;
        /// <summary>
        /// Eligible jobholder postponement date, separate from the worker postponement date above.
        /// </summary>
        private DateTime _dtmEJPostponementDate;
        /// <summary>
        /// The string criteria below stay null until set, so filters built from them must allow for
        /// null.
        /// </summary>
        private string _strArea;
        /// <summary>
        /// Surname filter text, stored as entered.
        /// </summary>
        private string _strSurname;
        /// <summary>
        /// Forenames filter text, stored as entered.
        /// </summary>
        private string _strForenames;
        /// <summary>
        /// Staff number is a string, so leading zeros are kept.
        /// </summary>
        private string _strStaffNo;
        /// <summary>
        /// Company name filter, stored as entered.
        /// </summary>
        private string _strCompanyName;
        /// <summary>
        /// Client number is held as text, not as a number.
        /// </summary>
        private string _strClientNumber;        
       
        /// <summary>
        /// Gets and sets DutyStart
        /// </summary>
        public DateTime dtmDutyStart { get { return _dtmDutyStart; } set { _dtmDutyStart = value; } }

        /// <summary>
        /// Gets and sets ContractualEnrolment
        /// </summary>
        public DateTime dtmContractualEnrolment { get { return _dtmContractualEnrolment; } set { _dtmContractualEnrolment = value; } }

        /// <summary>
        /// Gets and sets WorkerPostponeDate
        /// </summary>
        public DateTime dtmWorkerPostponeDate { get { return _dtmWorkerPostponeDate; } set { _dtmWorkerPostponeDate = value; } }

        /// <summary>
        /// Gets and sets PensionEndDate
        /// </summary>
        public DateTime dtmPensionEndDate { get { return _dtmPensionEndDate; } set { _dtmPensionEndDate = value; } }

        /// <summary>
        /// Gets and sets JobholderOptOut
        /// </summary>
        public DateTime dtmJobholderOptOut { get { return _dtmJobholderOptOut; } set { _dtmJobholderOptOut = value; } }

        /// <summary>
        /// Gets and sets EJPostponementDate
        /// </summary>
        public DateTime dtmEJPostponementDate { get { return _dtmEJPostponementDate; } set { _dtmEJPostponementDate = value; } }

        /// <summary>
        /// Gets and sets the Area
        /// </summary>
        public string strArea { get { return _strArea; } set { _strArea = value; } }

        /// <summary>
        /// Gets and sets the Surname
        /// </summary>
        public string strSurname { get { return _strSurname; } set { _strSurname = value; } }

        /// <summary>
        /// Gets and sets the Forenames
        /// </summary>
        public string strForenames { get { return _strForenames; } set { _strForenames = value; } }

        /// <summary>
        /// Gets and sets the Staff No
        /// </summary>
        public string strStaffNo { get { return _strStaffNo; } set { _strStaffNo = value; } }

        /// <summary>
        /// Gets and sets the Company Name
        /// </summary>
        public string strCompanyName { get {return _strCompanyName; } set { _strCompanyName = value; } }

        /// <summary>
        /// Gets and sets the Client Number
        /// </summary>
        public string strClientNumber { get { return _strClientNumber; } set { _strClientNumber = value; } }
    }
}
