using GalneRen.Generic.Enums;
using GalneRen.Payroll.Enums;
using GalneRen.Reports.Enums;

namespace GalneRen.Payroll
{
    /// -------------------------------------------------------------------------------------------------
    /// Class	        : Payroll.clsSelection
    /// 
    /// <summary>
    /// Objects for tracking the options selected by a user within a search criteria collation
    /// For example: A user may select a company and various divisions or department for further
    /// selection
    /// </summary>
    /// -------------------------------------------------------------------------------------------------
    public class clsSelection
    {
        private int _intFKCompany;
        private int _intFKDivision;
        private int _intFKDepartment;
        private int _intFKLocation;
        private int _intPKEmployee;        
        private PayFrequency _enmPayFrequency;
        private int _intStartPayPeriod;
        private int _intEndPayPeriod;
        private ReportID _enmReportID;

        public int intFKCompany { get => this._intFKCompany; set => this._intFKCompany = value; }
        public int intFKDivision { get => this._intFKDivision; set => this._intFKDivision = value; }
        public int intFKDepartment { get => this._intFKDepartment; set => this._intFKDepartment = value; }
        public int intFKLocation { get => this._intFKLocation; set => this._intFKLocation = value; }
        public int intPKEmployee { get => this._intPKEmployee; set => this._intPKEmployee = value; }
        public PayFrequency enmPayFrequency { get => this._enmPayFrequency; set => this._enmPayFrequency = value; }
        public int intStartPayPeriod { get => this._intStartPayPeriod; set => this._intStartPayPeriod = value; }
        public int intEndPayPeriod { get => this._intEndPayPeriod; set => this._intEndPayPeriod = value; }
        /// <summary>
        /// The property has an int-style name but holds a ReportID enum value.
        /// </summary>
        public ReportID intReportID { get => this._enmReportID; set => this._enmReportID = value; }
    }

    /// -------------------------------------------------------------------------------------------------
    /// Class	        : Payroll.clsSelectionGlobalReport
    /// 
    /// <summary>
    /// This is an inherited extension of the clsSelection class, extended to include the properties necessary to support 
    /// more complex selections for Global Reports.  This includes the selecting of a custom company and employee list
    /// whereby the user can choose to report on all selected employees across all selected companies.
    /// </summary>
    /// -------------------------------------------------------------------------------------------------
    public class clsSelectionGlobalReport : clsSelection
    {
        private int _intFKSection;
        //Company Selections
        private string _strCompanyPKs;


        //Employee Selections
        private string _strEmployeePKs;

        
        private int[] _intCompanyPKs;
        private int[] _intEmployeePKs;

        private GlobalSelectionType _enmGlobalSelectionType;
        private bool _blnNotSubmittedOnly;
     

        /// <summary>
        /// The property has an lng-style name but reads and writes the int section key.
        /// </summary>
        public int lngFKSection { get => this._intFKSection; set => this._intFKSection = value; }
        public string strCompanyPKs { get => this._strCompanyPKs; set => this._strCompanyPKs = value; }
        public string strEmployeePKs { get => this._strEmployeePKs; set => this._strEmployeePKs = value; }
        public int[] intCompanyPKs { get => this._intCompanyPKs; set => this._intCompanyPKs = value; }
        public int[] intEmployeePKs { get => this._intEmployeePKs; set => this._intEmployeePKs = value; }
        public GlobalSelectionType enmGlobalSelectionType { get => this._enmGlobalSelectionType; set => this._enmGlobalSelectionType = value; }
        public bool blnNotSubmittedOnly { get => this._blnNotSubmittedOnly; set => this._blnNotSubmittedOnly = value; }
    }
}
