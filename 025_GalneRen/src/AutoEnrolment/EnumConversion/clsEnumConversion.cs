/*
 * Converts auto-enrolment enum values to fixed display strings and, for the PRP definition only,
 * converts those strings back to enum values. The class has no fields, so each method works on its
 * own arguments and calls can be made in any order. The instance methods return the text through a
 * ref parameter and a bool result. The static methods return the text directly and give an empty
 * string when nothing matches. The PRP definition text is the same in both directions, so a value
 * turned into text and back comes out unchanged.
 */
namespace GalneRen.AutoEnrolment.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// Writes one of three fixed strings into the ref parameter and returns true. Any value
        /// outside the three named members, such as a number cast to the enum, reaches the default
        /// branch, which returns false and leaves the ref string as the caller passed it.
        /// </summary>
        public bool GetPRPDefinitionConstantFromEnum(Enums.PRPDefinition venmPRPDefinition, ref string rstrPRPDefinition)
        {
            switch (venmPRPDefinition)
            {
                case Enums.PRPDefinition.none:
                    rstrPRPDefinition = "None";
                    break;
                case Enums.PRPDefinition.PayPeriod:
                    rstrPRPDefinition = "Pay Period";
                    break;
                case Enums.PRPDefinition.TaxPeriod:
                    rstrPRPDefinition = "Tax Period";
                    break;
                default:
                    return false;
            }
            return true;
        }

        /// <summary>
        /// Matches the text exactly, with case counting. "Tax Period" sets TaxPeriod and returns
        /// true, while "tax period", an empty string or null matches no case and returns false with
        /// the ref enum left unchanged. The strings must stay identical to those in the
        /// enum-to-text overload, or values will not convert back.
        /// </summary>
        public bool GetPRPDefinitionConstantFromEnum(string vstrPRPDefinition, ref Enums.PRPDefinition renmPRPDefinition)
        {
            switch (vstrPRPDefinition)
            {
                case "None":
                    renmPRPDefinition = Enums.PRPDefinition.none;
                    break;
                case "Pay Period":
                    renmPRPDefinition = Enums.PRPDefinition.PayPeriod;
                    break;
                case "Tax Period":
                    renmPRPDefinition = Enums.PRPDefinition.TaxPeriod;
                    break;
                default:
                    return false;
            }
            return true;
        }

        /// <summary>
        /// There is no default branch, so the result is true even when no case matches. In that
        /// case the ref string keeps whatever the caller passed, and the bool cannot be used to
        /// detect an unknown value.
        /// </summary>
        public bool GetPensionSchemeTypeFromEnum(Enums.PensionSchemeType venmPensionSchemeType, ref string rstrPensionSchemeType)
        {
            switch (venmPensionSchemeType)
            {
                case Enums.PensionSchemeType.None:
                    rstrPensionSchemeType = "None";
                    break;
                case Enums.PensionSchemeType.Occupational:
                    rstrPensionSchemeType = "Occupational";
                    break;
                case Enums.PensionSchemeType.Personal:
                    rstrPensionSchemeType = "Personal";
                    break;
            }
            return true;
        }

        /// <summary>
        /// Follows the same pattern as the scheme-type method: the result is always true, and an
        /// unlisted activity leaves the ref string untouched. No method here converts this text
        /// back to an enum.
        /// </summary>
        public bool GetAEActivityFromEnum(Enums.Activities venmAEActivity, ref string rstrAEActivity)
        {
            switch (venmAEActivity)
            {
                case Enums.Activities.DBTransitionalPeriodApplied:
                    rstrAEActivity = "DB Transitional Period Applied";
                    break;
                case Enums.Activities.EmpInQualifyingSchemePriorToStaging:
                    rstrAEActivity = "Employee in Qualifying Scheme Prior to Staging";
                    break;
                case Enums.Activities.EmployeeAssessedasEntitledWorker:
                    rstrAEActivity = "Assessed as Entitled Worker";
                    break;
                case Enums.Activities.EmployeeAssessedAsNonEligibleJobholder:
                    rstrAEActivity = "Assessed as Non Eligible Jobholder";
                    break;
                case Enums.Activities.EmployeeAutoEnrolled:
                    rstrAEActivity = "Automatically Enrolled";
                    break;
                // Gives the same text as EmployeeAutoEnrolled, so the two activities cannot be
                // told apart from the string.
                case Enums.Activities.EmployeeAutoEnrolledAge22:
                    rstrAEActivity = "Automatically Enrolled";
                    break;
                case Enums.Activities.EmployeeContractuallyEnrolled:
                    rstrAEActivity = "Contractually Enrolled";
                    break;
                case Enums.Activities.EmployeeOptedOutofAutoEnrolment:
                    rstrAEActivity = "Opted Out";
                    break;
                case Enums.Activities.EnrolledAfterCeasedQualifyingScheme:
                    rstrAEActivity = "Enrolled after end of Qualifying Scheme";
                    break;
                case Enums.Activities.EnrolmentOccurredAfterOptIn:
                    rstrAEActivity = "Opted In";
                    break;
                case Enums.Activities.PensionContributionsEnded:
                    rstrAEActivity = "Pension Contributions Ended";
                    break;
                case Enums.Activities.PostponementApplied:
                    rstrAEActivity = "Assessment Postponed";
                    break;
                case Enums.Activities.EnrolledOnThreeYearAnniversary:
                    rstrAEActivity = "Enrolled on three year anniversary";
                    break;
                case Enums.Activities.EmployeeAssessedAsWorker:
                    rstrAEActivity = "Assessed as Worker";
                    break;
            }
            return true;
        }

        /// <summary>
        /// Returns the text directly instead of through a ref parameter. An unlisted value falls
        /// through every case and returns the initial empty string.
        /// </summary>
        public static string GetOptInStatusConstantFromEnum(Enums.OptInStatus vlngenmOptInStatus)
        {
            string lstrResult = "";
            switch (vlngenmOptInStatus)
            {
                case (Enums.OptInStatus.NotOptedIn):
                    lstrResult = "Not Opted In";
                    break;
                case (Enums.OptInStatus.OptInPreviousPeriod):
                    lstrResult = "Opt In Previous Period";
                    break;
                case (Enums.OptInStatus.OptInThisPeriod):
                    lstrResult = "Opt In This Period";
                    break;
            }
            return lstrResult;
        }
        /// <summary>
        /// Produces the same three strings as the instance overload. Unlike that overload, an
        /// unmatched value returns an empty string rather than false. The two are distinguished by
        /// their parameter count.
        /// </summary>
        public static string GetPRPDefinitionConstantFromEnum(Enums.PRPDefinition vlngenmPRPDefinition)
        {
            string lstrResult = "";
            switch (vlngenmPRPDefinition)
            {
                case (Enums.PRPDefinition.none):
                    lstrResult = "None";
                    break;
                case (Enums.PRPDefinition.PayPeriod):
                    lstrResult = "Pay Period";
                    break;
                case (Enums.PRPDefinition.TaxPeriod):
                    lstrResult = "Tax Period";
                    break;
            }
            return lstrResult;
        }
        /// <summary>
        /// Its labels include the word "Pension", so they differ from the shorter texts of the
        /// separate PensionSchemeType method. An unmatched value returns an empty string.
        /// </summary>
        public static string GetAEPensionTypeConstantFromEnum(Enums.AEPensionType vlngenmAEPensionType)
        {
            string lstrRetValue = "";
            switch (vlngenmAEPensionType)
            {
                case Enums.AEPensionType.None:
                    lstrRetValue = "None";
                    break;
                case Enums.AEPensionType.OccupationalPension:
                    lstrRetValue = "Occupational Pension";
                    break;
                case Enums.AEPensionType.PersonalPension:
                    lstrRetValue = "Personal Pension";
                    break;
            }
            return lstrRetValue;
        }


    }
}
