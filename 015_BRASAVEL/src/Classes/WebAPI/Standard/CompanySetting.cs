/*
 * Holds one company's settings as public get/set properties. Each property reads and writes its
 * own private field with no checks, conversion or side effects. Nothing ties the values together:
 * the company key, style key and setting key are separate ints, and setting one never changes
 * another. Several settings are carried as raw ints, so any int value, including a negative one,
 * is stored and returned as given. The permissions value is kept as a string that is never parsed
 * here.
 */
namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class CompanySetting
    {
        /// <summary>
        /// Row state and sync state are plain ints. The class neither reads nor changes them, so
        /// any meaning comes only from the code that assigns them.
        /// </summary>
        private int m_lngenmRowState;
        private int m_lngWFKCompany;
        private int m_lngWFKStyle;
        private int m_lngWPKCompanySetting;                              // see: PK field
        private string m_strPayrollQueriesDescription;                   // nullable
        private bool m_blnUseBureauContactForPayrollQueries;
        /// <summary>
        /// Stored as raw text. Nothing here checks that the value is well-formed XML, and it stays
        /// null until it is assigned.
        /// </summary>
        private string m_xmlEntityAccessPermissions;
        private bool m_blnEmployeeCompleteNewStarterChecklist;
        /// <summary>
        /// These settings are kept as ints with no range check, so a value such as -1 or 999 is
        /// stored and handed back unchanged.
        /// </summary>
        private int m_lngenmEmployeePortalAccess;
        private int m_lngenmEmployeePayslipReleaseTiming;
        private int m_lngenmEmployeeP60ReleaseTiming;
        private int m_lngenmEmployeeP45ReleaseTiming;
        private int m_lngenmPayslipType;
        private int m_lngenmRowSyncState;
        private int m_lngenmCompanyPortalAccess;
        private int m_lngenmAllowCompanyToSetRemittancePaid;
        
        public int lngenmRowState
        {
            get { return this.m_lngenmRowState; }
            set { this.m_lngenmRowState = value; }
        }
        public int lngWFKCompany
        {
            get { return this.m_lngWFKCompany; }
            set { this.m_lngWFKCompany = value; }
        }
        public int lngWFKStyle
        {
            get { return this.m_lngWFKStyle; }
            set { this.m_lngWFKStyle = value; }
        }
        public int lngWPKCompanySetting
        {
            get { return this.m_lngWPKCompanySetting; }
            set { this.m_lngWPKCompanySetting = value; }
        }
        public string strPayrollQueriesDescription
        {
            get { return this.m_strPayrollQueriesDescription; }
            set { this.m_strPayrollQueriesDescription = value; }
        }
        public bool blnUseBureauContactForPayrollQueries
        {
            get { return this.m_blnUseBureauContactForPayrollQueries; }
            set { this.m_blnUseBureauContactForPayrollQueries = value; }
        }
        public string xmlEntityAccessPermissions
        {
            get { return this.m_xmlEntityAccessPermissions; }
            set { this.m_xmlEntityAccessPermissions = value; }
        }
        public bool blnEmployeeCompleteNewStarterChecklist
        {
            get { return this.m_blnEmployeeCompleteNewStarterChecklist; }
            set { this.m_blnEmployeeCompleteNewStarterChecklist = value; }
        }
        public int lngenmEmployeePortalAccess
        {
            get { return this.m_lngenmEmployeePortalAccess; }
            set { this.m_lngenmEmployeePortalAccess = value; }
        }
        public int lngenmEmployeePayslipReleaseTiming
        {
            get { return this.m_lngenmEmployeePayslipReleaseTiming; }
            set { this.m_lngenmEmployeePayslipReleaseTiming = value; }
        }
        public int lngenmEmployeeP60ReleaseTiming
        {
            get { return this.m_lngenmEmployeeP60ReleaseTiming; }
            set { this.m_lngenmEmployeeP60ReleaseTiming = value; }
        }
        public int lngenmEmployeeP45ReleaseTiming
        {
            get { return this.m_lngenmEmployeeP45ReleaseTiming; }
            set { this.m_lngenmEmployeeP45ReleaseTiming = value; }
        }
        public int lngenmPayslipType
        {
            get { return this.m_lngenmPayslipType; }
            set { this.m_lngenmPayslipType = value; }
        }
        public int lngenmRowSyncState
        {
            get { return this.m_lngenmRowSyncState; }
            set { this.m_lngenmRowSyncState = value; }
        }        
        public int lngenmCompanyPortalAccess
        {
            get { return this.m_lngenmCompanyPortalAccess; }
            set { this.m_lngenmCompanyPortalAccess = value; }
        }
        public int lngenmAllowCompanyToSetRemittancePaid
        {
            get { return this.m_lngenmAllowCompanyToSetRemittancePaid; }
            set { this.m_lngenmAllowCompanyToSetRemittancePaid = value; }
        }
        
        /// <summary>
        /// Leaves every field at its default: each int is 0, each bool is false and both strings
        /// are null. A freshly built object therefore reports company key 0 and setting key 0 until
        /// callers assign them.
        /// </summary>
        public CompanySetting()
        {
        }
    }
}
