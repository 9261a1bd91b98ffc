/*
 * Converts between Enums.PayFrequency values, their display descriptions and a group of seven
 * Windows Forms radio buttons. A caller fills the radio button properties of an instance, then
 * passes that instance to GetPayFrequencyEnumFromControls, which reads the Checked states to pick
 * a frequency. Both directions between description and enum use the same strings, so a description
 * produced here can be parsed back. The static weekly checks rely on weekly descriptions
 * containing the word "week".
 */
using System;
using System.Windows.Forms;

namespace GalneRen.Payroll
{
    public class clsPayFrequency
    {
        /// <summary>
        /// These hold controls that belong to a form. This class only stores them and reads their
        /// Checked state. Each one must be assigned before GetPayFrequencyEnumFromControls is
        /// called, or reading it throws.
        /// </summary>
        private RadioButton _radMonthly;
        private RadioButton _radWeekly;
        private RadioButton _rad2Weekly;
        private RadioButton _rad4Weekly;
        private RadioButton _radQuarterly;
        private RadioButton _radHalfYearly;
        private RadioButton _radAnnually;

        /// <summary>
        /// These are plain wrappers over the private fields with no checking. A null can be
        /// assigned and is only noticed when the buttons are read.
        /// </summary>
        public RadioButton radMonthly
        {
            get { return _radMonthly; }
            set { _radMonthly = value; }
        }

        public RadioButton radWeekly
        {
            get { return _radWeekly; }
            set { _radWeekly = value; }
        }

        public RadioButton rad2Weekly
        {
            get { return _rad2Weekly; }
            set { _rad2Weekly = value; }
        }

        public RadioButton rad4Weekly
        {
            get { return _rad4Weekly; }
            set { _rad4Weekly = value; }
        }

        public RadioButton radQuarterly
        {
            get { return _radQuarterly; }
            set { _radQuarterly = value; }
        }

        public RadioButton radHalfYearly
        {
            get { return _radHalfYearly; }
            set { _radHalfYearly = value; }
        }

        public RadioButton radAnnually
        {
            get { return _radAnnually; }
            set { _radAnnually = value; }
        }

        /// <summary>
        /// Returns the display text for a frequency. PayFrequencyNone reads as "Monthly", and any
        /// enum value not listed in the switch yields an empty string.
        /// CheckPayFrequencyWeeklyIncrements(int) depends on this output.
        /// </summary>
        public static string GetPayFrequencyDescriptionFromEnum(Enums.PayFrequency venmPayFrequency)
        {
            string strPayFrequencyDescription = "";
            switch (venmPayFrequency)
            {
                case Enums.PayFrequency.PayFrequencyNone:
                    strPayFrequencyDescription = "Monthly";
                    break;
                case Enums.PayFrequency.PayFrequencyMonthly:
                    strPayFrequencyDescription = "Monthly";
                    break;
                case Enums.PayFrequency.PayFrequencyWeekly:
                    strPayFrequencyDescription = "Weekly";
                    break;
                case Enums.PayFrequency.PayFrequency2Weekly:
                    strPayFrequencyDescription = "2-weekly";
                    break;
                case Enums.PayFrequency.PayFrequency4Weekly:
                    strPayFrequencyDescription = "4-weekly";
                    break;
                case Enums.PayFrequency.PayFrequencyQuarterly:
                    strPayFrequencyDescription = "Quarterly";
                    break;
                case Enums.PayFrequency.PayFrequencyHalfYearly:
                    strPayFrequencyDescription = "Half-Yearly";
                    break;
                case Enums.PayFrequency.PayFrequencyAnnually:
                    strPayFrequencyDescription = "Annual";
                    break;
            }

            return strPayFrequencyDescription;
        }

        /// <summary>
        /// Uses the same mapping as the static overload but writes the result through the ref
        /// argument. An unlisted enum value leaves that argument as the caller passed it, and the
        /// method returns true in every case.
        /// </summary>
        public bool GetPayFrequencyDescriptionFromEnum(Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyDescription)
        {
            bool blnReturn = false;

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
            blnReturn = true;
            return blnReturn;
        }

        /// <summary>
        /// Reads the radio buttons of the given instance, not of this one. The checks run in a
        /// fixed order, so if more than one button is checked the first match wins: with weekly and
        /// quarterly both checked, the result is PayFrequencyWeekly.
        /// </summary>
        public bool GetPayFrequencyEnumFromControls(clsPayFrequency vobjPayFrequency, ref Enums.PayFrequency rintenumPayFrequency)
        {
            bool blnReturn = false;
            try
            {
                if (vobjPayFrequency.radWeekly.Checked)
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyWeekly;
                }
                else if (vobjPayFrequency.rad2Weekly.Checked)
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequency2Weekly;
                }
                else if (vobjPayFrequency.rad4Weekly.Checked)
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequency4Weekly;
                }
                else if (vobjPayFrequency.radQuarterly.Checked)
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyQuarterly;
                }
                else if (vobjPayFrequency.radHalfYearly.Checked)
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyHalfYearly;
                }
                else if (vobjPayFrequency.radAnnually.Checked)
                {
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyAnnually;
                }
                else
                {
                    // Reached when no other button is checked, so radMonthly is never read. With
                    // nothing selected at all, the result is still PayFrequencyMonthly.
                    rintenumPayFrequency = Enums.PayFrequency.PayFrequencyMonthly;
                }
                blnReturn = true;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            // A caller only ever receives true here. Any failure, such as a radio button property
            // left null, leaves through the rethrow instead.
            return blnReturn;
        }

        /// <summary>
        /// Parses a description back to the enum and always returns true. The strings are compared
        /// exactly, case included, against the texts produced by
        /// GetPayFrequencyDescriptionFromEnum.
        /// </summary>
        public bool GetPayFrequencyEnumFromDescription(string strPayFrequencyDescription, bool vblnIncludeAlternativeMonthlyPayFrequencies, ref Enums.PayFrequency rintenumPayFrequency)
        {
            bool blnReturn = true;
            try
            {
                // With the flag set, all seven descriptions are recognised. Any other text matches
                // no case and leaves the ref argument unchanged; "monthly" in lower case is one
                // example.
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
                else
                {
                    // Without the flag, only the weekly kinds are kept apart, and every other text
                    // falls through to Monthly.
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

                        // Handles "Monthly", "Quarterly", "Half-Yearly", "Annual" and unknown text
                        // alike, so "Annual" yields PayFrequencyMonthly here.
                        default:
                            rintenumPayFrequency = Enums.PayFrequency.PayFrequencyMonthly;
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Find out if pay frequency description has to be calculated on weekly increments
        /// </summary>
        /// <param name="strPayFrequency">PayFrequency as a string for description</param>
        /// <returns>True if pay frequency is of type weekly</returns>
        public static bool CheckPayFrequencyWeeklyIncrements(string strPayFrequency)
        {
            // Upper-casing makes the test case-insensitive: "Weekly", "2-weekly" and "4-weekly"
            // all contain WEEK, while "Monthly" and "Annual" do not. Any other text containing the
            // word also counts, and a null argument throws.
            if (strPayFrequency.ToUpper().Contains("WEEK"))
            {
                return true;
            }

            return false;
        }
        
        /// <summary>
        /// Find out if pay frequency description has to be calculated on weekly increments
        /// </summary>
        /// <param name="intPayFrequency">PayFrequency enum typed as integer</param>
        /// <returns>True if pay frequency is of type weekly</returns>
        public static bool CheckPayFrequencyWeeklyIncrements(int intPayFrequency)
        {
            // The integer is cast to the enum without a range check, so a value that names no
            // listed frequency gets an empty description and returns false. For example,
            // PayFrequency4Weekly gives "4-weekly", upper-cased to "4-WEEKLY", which contains
            // WEEK, so the result is true. PayFrequencyNone gives "Monthly", so the result is
            // false.
            var myPayFrequencyDescription = GetPayFrequencyDescriptionFromEnum((Enums.PayFrequency) intPayFrequency);
            if (myPayFrequencyDescription.ToUpper().Contains("WEEK"))
            {
                return true;
            }

            return false;
        }
    }
}
