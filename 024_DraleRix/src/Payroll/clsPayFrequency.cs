/*
 * Maps pay frequencies between enum values, display texts and a set of four radio buttons. A form
 * assigns its buttons to the four properties. GetPayFrequencyEnumFromControls then reads the
 * checked button from the object it is given, which need not be the instance it is called on.
 * GetPayFrequencyDescriptionFromEnum produces texts that GetPayFrequencyEnumFromDescription
 * accepts, so each value survives the round trip except PayFrequencyNone, which comes back as
 * monthly. The file also holds the small internal class clsPayPeriod.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace DraleRix.Payroll
{
    public class clsPayFrequency
    {
        /// <summary>
        /// These refer to controls owned by the caller's form; the class only stores them.
        /// </summary>
        private RadioButton m_radMonthly;
        private RadioButton m_radWeekly;
        private RadioButton m_rad2Weekly;
        private RadioButton m_rad4Weekly;

        public RadioButton radMonthly
        {
            get
            {
                return this.m_radMonthly;
            }
            set
            {
                this.m_radMonthly = value;
            }
        }

        public RadioButton radWeekly
        {
            get
            {
                return this.m_radWeekly;
            }
            set
            {
                this.m_radWeekly = value;
            }
        }

        public RadioButton rad2Weekly
        {
            get
            {
                return this.m_rad2Weekly;
            }
            set
            {
                this.m_rad2Weekly = value;
            }
        }

        public RadioButton rad4Weekly
        {
            get
            {
                return this.m_rad4Weekly;
            }
            set
            {
                this.m_rad4Weekly = value;
            }
        }

        /// <summary>
        /// A value outside the listed cases leaves the text unchanged, and the method returns true
        /// in every case. PayFrequencyNone shares "Monthly" with PayFrequencyMonthly.
        /// </summary>
        public bool GetPayFrequencyDescriptionFromEnum(Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyDescription)
        {

            bool blnRes = false;

            switch (venmPayFrequency)
            {
                case Enums.PayFrequency.PayFrequencyNone:
                    rstrPayFrequencyDescription = "Monthly";
                    break;
                case Enums.PayFrequency.PayFrequencyMonthly:
                    rstrPayFrequencyDescription = "Monthly";
                    break;
                case Enums.PayFrequency.PayFrequencyWeekly:
                    rstrPayFrequencyDescription = "Weekly";
                    break;
                case Enums.PayFrequency.PayFrequency2Weekly:
                    rstrPayFrequencyDescription = "2-weekly";
                    break;
                case Enums.PayFrequency.PayFrequency4Weekly:
                    rstrPayFrequencyDescription = "4-weekly";
                    break;
                case Enums.PayFrequency.PayFrequencyQuarterly:
                    rstrPayFrequencyDescription = "Quarterly";
                    break;
                case Enums.PayFrequency.PayFrequencyHalfYearly:
                    rstrPayFrequencyDescription = "Half-Yearly";
                    break;
                case Enums.PayFrequency.PayFrequencyAnnually:
                    rstrPayFrequencyDescription = "Annual";
                    break;

            }
            blnRes = true;

            return blnRes;
        }

        /// <summary>
        /// Buttons are tested in the order weekly, 2-weekly, 4-weekly, and the first checked one
        /// wins. Monthly is the result when none of those three is checked, including when only
        /// radMonthly is. An unassigned button is null and its exception is rethrown.
        /// </summary>
        public bool GetPayFrequencyEnumFromControls(DraleRix.Payroll.clsPayFrequency vobjPayFrequency, ref Enums.PayFrequency rintenumPayFrequency)
        {
            Boolean blnRes = false;

            try
            {
                if ((vobjPayFrequency.radWeekly.Checked))
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyWeekly;
                }
                else if ((vobjPayFrequency.rad2Weekly.Checked))
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequency2Weekly;
                }
                else if ((vobjPayFrequency.rad4Weekly.Checked))
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequency4Weekly;
                }
                else
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyMonthly;
                }
                blnRes = true;
            }
            catch (Exception exc)
            {
                blnRes = false;
                throw exc;
            }
            return blnRes;
        }

        /// <summary>
        /// With vblnIncludeAlternativeMonthlyPayFrequencies true, only the seven exact,
        /// case-sensitive texts match, and any other text leaves the output as passed in. With it
        /// false, everything except the three weekly texts becomes monthly, so "Quarterly" and
        /// "monthly" both give PayFrequencyMonthly. Returns true in every case.
        /// </summary>
        public bool GetPayFrequencyEnumFromDescription(String strPayFrequencyDescription, Boolean vblnIncludeAlternativeMonthlyPayFrequencies, ref Enums.PayFrequency rintenumPayFrequency)
        {
            Boolean blnRes = true;

            try
            {
                if (vblnIncludeAlternativeMonthlyPayFrequencies)
                {
                    switch (strPayFrequencyDescription)
                    {
                        case "Monthly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyMonthly;
                            break;
                        case "Weekly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyWeekly;
                            break;
                        case "2-weekly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequency2Weekly;
                            break;
                        case "4-weekly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequency4Weekly;
                            break;
                        case "Quarterly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyQuarterly;
                            break;
                        case "Half-Yearly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyHalfYearly;
                            break;
                        case "Annual":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyAnnually;
                            break;
                    }
                }
                else{
                    switch (strPayFrequencyDescription)
                    {
                        case "Weekly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyWeekly;
                            break;
                        case "2-weekly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequency2Weekly;
                            break;
                        case "4-weekly":
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequency4Weekly;
                            break;
                        default:
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyMonthly;
                            break;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnRes;
        }

        private bool CheckPayFrequencyWeeklyIncrements(string strPayFrequency)
        {
            // The test is case-insensitive through ToUpper, so "Weekly", "2-weekly" and "4-weekly"
            // give true and "Monthly" gives false; null throws.
            if (strPayFrequency.ToUpper().Contains("WEEK"))
            {
                return true;
            }
            else
            {
                return false;
            }
        }
    }
    internal class clsPayPeriod
    {
        public bool GetMostPopularPayPeriod()
        {
            Boolean blnRes = false;

            return blnRes;
        }
    }


}
