/*
 * Holds one employee benefit-in-kind record as a set of plain read/write properties over private
 * fields. The constructor gives every field a known starting value, so a new instance never
 * exposes a null description or an uninitialised date.
 */
namespace DORVAVO.Lists.Table
{
    using System;

    /// <summary>
    /// Each property passes straight through to its backing field with no validation or change
    /// tracking, so any value a caller sets, including negative amounts or a null description, is
    /// kept as given.
    /// </summary>
    public class EmployeeBenefitInKind
    {
        #region Defines
        private int mlngPKEmployeeBenefitInKind;
        private int mlngFKEmployee;
        /// <summary>
        /// Held as a plain int rather than an enum type, so any integer is accepted here; the
        /// constructor starts it at 0.
        /// </summary>
        private int mlngenmBenefitInKindType;
        /// <summary>
        /// Nothing in this class derives dblAnnualTaxableBenefit from these two values, so setting
        /// either one leaves the annual figure unchanged.
        /// </summary>
        private double mdblValue1;
        private double mdblValue2;
        private string mstrBenefitInKindDescription;
        /// <summary>
        /// Neither timestamp is updated automatically when another property changes; each keeps the
        /// constructor's default until a caller assigns it.
        /// </summary>
        private DateTime mdtmCreated;
        private DateTime mdtmUpdated;
        private double mdblAnnualTaxableBenefit;
        private bool mblnStopPayrollingBenefit;
        #endregion

        public int lngPKEmployeeBenefitInKind
        {
            get
            {
                return this.mlngPKEmployeeBenefitInKind;
            }
            set
            {
                this.mlngPKEmployeeBenefitInKind = value;
            }
        }

        public int lngFKEmployee
        {
            get
            {
                return this.mlngFKEmployee;
            }
            set
            {
                this.mlngFKEmployee = value;
            }
        }

        public int lngenmBenefitInKindType
        {
            get
            {
                return this.mlngenmBenefitInKindType;
            }
            set
            {
                this.mlngenmBenefitInKindType = value;
            }
        }

        public double dblValue1
        {
            get
            {
                return this.mdblValue1;
            }
            set
            {
                this.mdblValue1 = value;
            }
        }

        public double dblValue2
        {
            get
            {
                return this.mdblValue2;
            }
            set
            {
                this.mdblValue2 = value;
            }
        }

        public string strBenefitInKindDescription
        {
            get
            {
                return this.mstrBenefitInKindDescription;
            }
            set
            {
                this.mstrBenefitInKindDescription = value;
            }
        }

        public DateTime dtmCreated
        {
            get
            {
                return this.mdtmCreated;
            }
            set
            {
                this.mdtmCreated = value;
            }
        }

        public DateTime dtmUpdated
        {
            get
            {
                return this.mdtmUpdated;
            }
            set
            {
                this.mdtmUpdated = value;
            }
        }

        public double dblAnnualTaxableBenefit
        {
            get
            {
                return this.mdblAnnualTaxableBenefit;
            }
            set
            {
                this.mdblAnnualTaxableBenefit = value;
            }
        }

        public bool blnStopPayrollingBenefit
        {
          get
          {
            return this.mblnStopPayrollingBenefit;
          }
          set
          {
            this.mblnStopPayrollingBenefit = value;
          }
        }

        #region Constructors
        /// <summary>
        /// Because the description starts as an empty string rather than null, code reading a
        /// freshly built instance can use it without a null check.
        /// </summary>
        public EmployeeBenefitInKind()
        {
            this.lngPKEmployeeBenefitInKind = 0;
            this.lngFKEmployee = 0;
            this.lngenmBenefitInKindType = 0;
            this.dblValue1 = 0;
            this.dblValue2 = 0;
            this.strBenefitInKindDescription = "";
            // Both timestamps start at the same shared constant rather than DateTime.MinValue, so
            // a test for an unset date should compare against that constant.
            this.dtmCreated = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
            this.dtmUpdated = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
            this.dblAnnualTaxableBenefit = 0;
            this.blnStopPayrollingBenefit = false;
        }
        #endregion
    }
}
