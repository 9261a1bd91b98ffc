using DORVAVO;

namespace BRASAVEL
{
    public partial class clsPay
    {
        #region Get Rows
        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Opened" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // A new clsDALPay is built for every call, so no data layer state carries over from
            // one lookup to the next. The bool and the table come straight back from the data
            // layer, and this layer neither checks nor changes them.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenandPaid" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenandPaidByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // vintFK is not validated in this layer. Zero, negative or unknown keys reach the data
            // layer unchanged. Any exception the data layer throws is not caught here and goes to
            // the caller.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenandPaidByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Closed" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusClosedByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // rdtPay is passed by ref, so the data layer may hand back a different table object
            // from the one passed in. Callers should read the result from their own variable after
            // the call, not from a reference they copied before it.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusClosedByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Superseded" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSupersededByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Which rows count as superseded is decided entirely inside the data layer method.
            // This method only chooses which data layer call to make, so changing what a status
            // means is done there, not here.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSupersededByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Changed)" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // The three saved and hist lookups differ only in which data layer method they call.
            // Nothing in this layer tells them apart, so keep each one paired with its data layer
            // method by name.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpChangedByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Pay Freq Changed)" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Pay Paramaters Changed)" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenedandBackProcessed" for given FKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // Each method here links one status and one key kind to exactly one data layer method,
            // and the name is the only thing that ties them together. When adding a status, add it
            // under the same naming pattern so callers can find it.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedandBackProcessedByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "PayPeriod Next Not Advance Period" for a given FFKEmployee
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // The employee lookups end here. There is no None lookup by employee in this class, so
            // callers wanting every status for one employee must combine the separate status
            // lookups.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee( vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = None for givrn FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusNoneByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // From here on, the same int parameter is read as a division key rather than an
            // employee key. The compiler cannot tell these keys apart, so passing an employee key
            // here still compiles and queries rows by the wrong column. Which rows the None lookup
            // returns is set by the data layer, because this method passes no status of its own.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusNoneByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Opened" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenandPaid" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenandPaidByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenandPaidByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Closed" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusClosedByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusClosedByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Superseded" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSupersededByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSupersededByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Changed)" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpChangedByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Pay Freq Changed)" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Pay Paramaters Changed)" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndPayParamChangedByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenedandBackProcessed" for given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedandBackProcessedByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "PayPeriod Next Not Advance Period" for a given FKDivision
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = None for givrn vintFK
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusNoneByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // From here on, vintFK is a department key. As with the division lookups, the int type
            // gives no guard against passing a key of another kind.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusNoneByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Opened" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenandPaid" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenandPaidByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenandPaidByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Closed" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusClosedByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusClosedByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Superseded" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSupersededByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSupersededByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Changed)" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpChangedByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Pay Freq Changed)" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Pay Paramaters Changed)" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenedandBackProcessed" for given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedandBackProcessedByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "PayPeriod Next Not Advance Period" for a given FKDepartment
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = None for givrn vintFK
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusNoneByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // From here on, vintFK is a location key. The result table type is the same for every
            // key kind, so a caller cannot tell from the returned rows alone which kind of key
            // produced them.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusNoneByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Opened" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenandPaid" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenandPaidByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenandPaidByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Closed" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusClosedByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusClosedByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Superseded" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSupersededByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSupersededByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Changed)" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpChangedByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Pay Freq Changed)" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Pay Paramaters Changed)" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndPayParamChangedByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenedandBackProcessed" for given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedandBackProcessedByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "PayPeriod Next Not Advance Period" for a given FKLocation
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = None for givrn vintFK
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusNoneByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // From here on, vintFK is the FKLUTaxYear key, passed through as given. This layer
            // does not convert it from or to a year number.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusNoneByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Opened" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenandPaid" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenandPaidByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenandPaidByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Closed" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusClosedByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusClosedByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Superseded" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSupersededByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSupersededByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Changed)" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Emp Pay Freq Changed)" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "Saved and Hist (Pay Paramaters Changed)" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            return new DORVAVO.clsDALPay().SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear(vintFK, ref rdtPay);
        }

        /// <summary>
        /// Gets Rows From tblPay for PayStatus = "OpenedandBackProcessed" for given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtPay"></param>
        /// <returns></returns>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUTaxYear(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            // This is the last tax year lookup in this class. Callers needing other statuses for a
            // tax year have only the methods above to choose from.
            return new DORVAVO.clsDALPay().SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear(vintFK, ref rdtPay);
        }
        #endregion
    }
}
