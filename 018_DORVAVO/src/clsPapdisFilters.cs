using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsPapdisFilters
    {
        /// <summary>
        /// Property of primary key of company
        /// </summary>
        private int mintPKCompany;
        /// <summary>
        /// Key and period fields default to 0, so a 0 value has to stand for no filter on that
        /// field in whatever query reads these properties.
        /// </summary>
        public int intPKCompany
        {
            get { return mintPKCompany; }
            set { this.mintPKCompany = value; }
        }

        /// <summary>
        /// Property of primary key of payfrequency
        /// </summary>
        private int mintPKLKLUPayFrequency;
        /// <summary>
        /// Backed by a field with a differently spelt name; the property name is the one callers
        /// use.
        /// </summary>
        public int intPKLUPayFrequency
        {
            get { return mintPKLKLUPayFrequency; }
            set { this.mintPKLKLUPayFrequency = value; }
        }

        /// <summary>
        /// Property of payroll week
        /// </summary>
        private int mintPayWM;
        public int intPayWM
        {
            get { return mintPayWM; }
            set { this.mintPayWM = value; }
        }

        /// <summary>
        /// Property of start wm
        /// </summary>
        private int mintTaxWMStart;
        /// <summary>
        /// Start and end are inclusive or exclusive only as the consuming query decides; only the
        /// seven-argument constructor sets the end.
        /// </summary>
        public int intTaxWMStart
        {
            get { return mintTaxWMStart; }
            set { this.mintTaxWMStart = value; }
        }

        /// <summary>
        /// Property of end wm
        /// </summary>
        private int mintTaxWMEnd;
        public int intTaxWMEnd
        {
            get { return mintTaxWMEnd; }
            set { this.mintTaxWMEnd = value; }
        }

        /// <summary>
        /// Property of beneficiary id
        /// </summary>
        private int mintPKBeneficiary;
        public int intPKBeneficiary
        {
            get { return mintPKBeneficiary; }
            set { this.mintPKBeneficiary = value; }
        }

        /// <summary>
        /// Property of Pension fund primary key
        /// </summary>
        private int mintPKPensionFund;
        public int intPKPensionFund
        {
            get { return mintPKPensionFund; }
            set { this.mintPKPensionFund = value; }
        }

        /// <summary>
        /// Property of scheme reference
        /// </summary>
        private string mstrSchemeReference;
        public string strSchemeReference
        {
            get { return mstrSchemeReference; }
            set { this.mstrSchemeReference = value; }
        }

        /// <summary>
        /// Base parameterless constructor
        /// </summary>
        public clsPapdisFilters()
        { }

        /// <summary>
        /// Constructor of per employee search
        /// </summary>
        /// <param name="vintPKCompany">primary key of company</param>
        /// <param name="vintLKLUPayFrequency">payfrequency</param>
        /// <param name="vintPayWM">payroll date</param>
        /// <param name="vintTaxWMStart">period start wm</param>
        /// <param name="vintPKBeneficiary">beneficiary person primary key</param>
        public clsPapdisFilters(int vintPKCompany, int vintLKLUPayFrequency, int vintPayWM, int vintTaxWMStart,
        int vintPKBeneficiary
            )
        {
            // Leaves the pension fund at 0, the scheme reference null and the end period at 0.
            this.intPKCompany = vintPKCompany;
            this.intPKLUPayFrequency = vintLKLUPayFrequency;
            this.intPayWM = vintPayWM;
            this.intTaxWMStart = vintTaxWMStart;
            this.intPKBeneficiary = vintPKBeneficiary;
        }

        /// <summary>
        /// Constructor of per employee search
        /// </summary>
        /// <param name="vintPKCompany">PK of company</param>
        /// <param name="vintLKLUPayFrequency">Pay frequency</param>
        /// <param name="vintPayWM">Payroll date</param>
        /// <param name="vintTaxWMStart">Period start wm</param>
        /// <param name="vintPKBeneficiary">Beneficiary person PK</param>
        /// <param name="vintPKPensionFund">Pension fund PK</param>
        public clsPapdisFilters(int vintPKCompany, int vintLKLUPayFrequency, int vintPayWM, int vintTaxWMStart,
        int vintPKBeneficiary, int vintPKPensionFund)
        {
            // Like the five-argument form, but also sets the pension fund; the end period stays 0.
            this.intPKCompany = vintPKCompany;
            this.intPKLUPayFrequency = vintLKLUPayFrequency;
            this.intPayWM = vintPayWM;
            this.intTaxWMStart = vintTaxWMStart;
            this.intPKBeneficiary = vintPKBeneficiary;
            this.intPKPensionFund = vintPKPensionFund;
        }

        /// <summary>
        /// Constructor of total pension fund search
        /// </summary>
        /// <param name="vintPKCompany">primary key of company</param>
        /// <param name="vintLKLUPayFrequency">payfrequency</param>
        /// <param name="vintTaxWMStart">period start wm</param>
        /// <param name="vintTaxWMEnd">period end wm</param>
        /// <param name="vintPKBeneficiary">PK of beneficiary</param>
        /// <param name="vintPKPensionFund">PK of pension fund</param>
        /// <remarks>Payroll week is not needed</remarks>
        public clsPapdisFilters(int vintPKCompany, int vintLKLUPayFrequency, int vintPayWM, int vintTaxWMStart,
        int vintTaxWMEnd, int vintPKBeneficiary, int vintPKPensionFund
            )
        {
            // The payroll period argument is accepted but never stored, so intPayWM stays 0 for a
            // search over a start-to-end range.
            this.intPKCompany = vintPKCompany;
            this.intPKLUPayFrequency = vintLKLUPayFrequency;
            this.intTaxWMStart = vintTaxWMStart;
            this.intTaxWMEnd = vintTaxWMEnd;
            this.intPKBeneficiary = vintPKBeneficiary;
            this.intPKPensionFund = vintPKPensionFund;
        }

        /// <summary>
        /// Constructor of per employee search with scheme reference
        /// </summary>
        /// <param name="vintPKCompany"></param>
        /// <param name="vintLKLUPayFrequency"></param>
        /// <param name="vintPayWM"></param>
        /// <param name="vintTaxWMStart"></param>
        /// <param name="vintPKBeneficiary"></param>
        /// <param name="vstrSchemeReference"></param>
        public clsPapdisFilters(int vintPKCompany, int vintLKLUPayFrequency, int vintPayWM, int vintTaxWMStart,
        int vintPKBeneficiary, string vstrSchemeReference)
        {
            // Sets a scheme reference in place of the pension fund, which stays 0; a null
            // reference is stored as given.
            this.intPKCompany = vintPKCompany;
            this.intPKLUPayFrequency = vintLKLUPayFrequency;
            this.intPayWM = vintPayWM;
            this.intTaxWMStart = vintTaxWMStart;
            this.intPKBeneficiary = vintPKBeneficiary;
            this.strSchemeReference = vstrSchemeReference;
        }
    }
}
