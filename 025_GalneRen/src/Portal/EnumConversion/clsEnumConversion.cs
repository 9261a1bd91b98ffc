/*
 * Translates portal enum values into the text used for display or storage, and some of that text
 * back into enums, with one switch per conversion and no shared state. Some methods return their
 * result directly and, for an unlisted value, throw, fall back to an empty string or fall back to
 * Failed. Others write the result through a ref argument and return a bool. Where two methods
 * convert both ways, the reverse one matches the text exactly and case-sensitively, so a string
 * changed on one side must change on the other. Web response statuses and email event names arrive
 * as text and are mapped the same way.
 */
using System; 
using GalneRen.Portal.Enums;

namespace GalneRen.Portal.EnumConversion
{
    /// <summary>
    /// The class has no fields, so the instance methods depend only on their arguments and give the
    /// same result on any instance.
    /// </summary>
    public class clsEnumConversion
    {
        /// <summary>
        /// Maps the web service status word to a PortalSubmissionStatus returned as int. Only exact
        /// "SUCCESS" and "PARTIAL" give a result other than Failed. The named error words, any
        /// other text, a different case such as "success", and null all give Failed, because a
        /// switch on a null string matches no case and goes to default.
        /// </summary>
        public static int GetPortalSubmissionStatusFromWebResponseStatusConstant(string strWebResponseStatus)
        {
            switch (strWebResponseStatus)
            {
                case "SUCCESS":
                    return (int)PortalSubmissionStatus.Successful;
                case "PARTIAL":
                    return (int)PortalSubmissionStatus.Partial;
                case "FAILED":
                    return (int)PortalSubmissionStatus.Failed;
                case "BAD TOKEN":
                    return (int)PortalSubmissionStatus.Failed;
                case "ACCOUNT LOCKED":
                    return (int)PortalSubmissionStatus.Failed;
                case "UNRECOGNISED SOURCE":
                    return (int)PortalSubmissionStatus.Failed;
                case "UNRECOGNISED USER":
                    return (int)PortalSubmissionStatus.Failed;
                default:
                    return (int)PortalSubmissionStatus.Failed;
            }
        }


        /// <summary>
        /// Groups each Role into its RoleType. None and any role not listed throw, so
        /// PortalCreator, CompanyCreator and TalmevikAdmin throw here too, although the other role
        /// methods accept them.
        /// </summary>
        public static RoleType GetRoleType(Role enmRole)
        {
            switch (enmRole)
            {
                // None counts as a missing role and throws NullReferenceException, so callers that
                // catch by type must catch that exception.
                case Role.None:
                    throw new NullReferenceException("Role not provided.");

                case Role.Registrant:
                    return RoleType.Registrant;

                // Both portal roles group under Bureau and the three company roles under Company.
                // A role added to the enum must be added here too, or it reaches default and
                // throws.
                case Role.PortalAdministrator:
                    return RoleType.Bureau;

                case Role.PortalEditor:
                    return RoleType.Bureau;

                case Role.CompanyAdministrator:
                    return RoleType.Company;

                case Role.CompanyEditor:
                    return RoleType.Company;

                case Role.CompanyReader:
                    return RoleType.Company;

                case Role.Employee:
                    return RoleType.Employee;
                default:
                    throw new NullReferenceException("Role not provided.");
            }
        }


        /// <summary>
        /// Works on role text instead of the enum and groups roles the same way as GetRoleType.
        /// Matching is exact and case-sensitive, so "portal editor" throws. "Portal Creator",
        /// "Company Creator" and "Talmevik Admin", which GetRoleConstantFromEnum can produce, also
        /// throw, and so does null through default.
        /// </summary>
        public static RoleType GetRoleTypeFromRoleConstant(string strConstant)
        {
            switch (strConstant)
            {
                case "None":
                    throw new NullReferenceException("Role not provided.");
                    
                case "Registrant":
                    return RoleType.Registrant;

                case "Portal Administrator":
                    return RoleType.Bureau;

                case "Portal Editor":
                    return RoleType.Bureau;

                case "Company Administrator":
                    return RoleType.Company;

                case "Company Editor":
                    return RoleType.Company;

                case "Company Reader":
                    return RoleType.Company;

                case "Employee":
                    return RoleType.Employee;
                default:
                    throw new NullReferenceException("Role not provided.");
            }
        }


        /// <summary>
        /// The text is not always the enum name: QP1 gives "QP01", while OPHZ1 gives "OPHZ1". Any
        /// other PayslipType value throws ArgumentNullException.
        /// </summary>
        public static string GetPayslipTypeConstantFromEnum(PayslipType enmPayslipType)
        {
            switch (enmPayslipType)
            {
                case PayslipType.OPHZ1:
                    return "OPHZ1";
              
                case PayslipType.QP1:
                     return "QP01";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }

        /// <summary>
        /// Returns the sentence shown for each HMRC payment option. Only "Never" matches its enum
        /// name, so the text cannot be rebuilt from the name. Any unlisted value throws.
        /// </summary>
        public static string GetHMRCRemittanceToPaidOptionConstantFromEnum(HMRCRemittancePaymentOptions enmHMRCRemittancePaymentOptions)
        {
            switch (enmHMRCRemittancePaymentOptions)
            {
                case HMRCRemittancePaymentOptions.Never:
                    return "Never";

                case HMRCRemittancePaymentOptions.OnUpload:
                    return "On Upload of remittance";

                case HMRCRemittancePaymentOptions.OnLastDayOfMonth:
                    return "On the last day of the current month";

                case HMRCRemittancePaymentOptions.On6thOfFollowingMonth:
                    return "On the 6th day of the following month";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }

        /// <summary>
        /// None is a valid choice here and reads as "Never", unlike GetRoleType, where None throws.
        /// Only a value outside the three listed throws.
        /// </summary>
        public static string GetPayslipReleaseTimingConstantFromEnum(PayslipReleaseTiming enmPayslipReleaseTiming)
        {
            switch (enmPayslipReleaseTiming)
            {
                case PayslipReleaseTiming.None:
                    return "Never";

                case PayslipReleaseTiming.OnPayslipDate:
                    return "On Payslip Date";

                case PayslipReleaseTiming.OnUpload:
                    return "On Upload";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }

        /// <summary>
        /// Follows the same pattern as the payslip timing, with OnLastPayDay in place of
        /// OnPayslipDate, and P45ReleaseTiming.None also gives "Never".
        /// </summary>
        public static string GetP45ReleaseTimingConstantFromEnum(P45ReleaseTiming enmP45ReleaseTiming)
        {
            switch (enmP45ReleaseTiming)
            {
                case P45ReleaseTiming.None:
                    return "Never";

                case P45ReleaseTiming.OnLastPayDay:
                    return "On Last Pay Day";

                case P45ReleaseTiming.OnUpload:
                    return "On Upload";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }

        /// <summary>
        /// Adds On6thApril to the P45 choices. The other three texts are identical to the P45 ones,
        /// so the same stored string can come from either enum.
        /// </summary>
        public static string GetP60ReleaseTimingConstantFromEnum(P60ReleaseTiming enmP60ReleaseTiming)
        {
            switch (enmP60ReleaseTiming)
            {
                case P60ReleaseTiming.None:
                    return "Never";

                case P60ReleaseTiming.OnLastPayDay:
                    return "On Last Pay Day";

                case P60ReleaseTiming.OnUpload:
                     return "On Upload";

                case P60ReleaseTiming.On6thApril:
                    return "On 6th April";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }

        /// <summary>
        /// Payslips maps to a sentence about reporting, not payslips, so the text cannot be derived
        /// from the enum name. SelfService adds editing of company and employee records to that
        /// access.
        /// </summary>
        public static string GetCompanyPortalAccessConstantFromEnum(CompanyPortalAccess enmCompanyPortalAccess)
        {
            switch (enmCompanyPortalAccess)
            {
                case CompanyPortalAccess.None:
                    return "No Access";

                case CompanyPortalAccess.Payslips:
                    return "They can access reporting";

                case CompanyPortalAccess.SelfService:
                    return "They can edit their company and employee records and access reporting";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }


        /// <summary>
        /// Uses the same member names as the company access enum but different sentences, so "No
        /// Access" is the only text the two methods share.
        /// </summary>
        public static string GetEmployeePortalAccessConstantFromEnum(EmployeePortalAccess enmEmployeePortalAccess)
        {
            switch (enmEmployeePortalAccess)
            {
                case EmployeePortalAccess.None:
                    return "No Access";

                case EmployeePortalAccess.Payslips:
                    return "Payslips, P45s and P60s";

                case EmployeePortalAccess.SelfService:
                    return "Self-service, payslips, P45s and P60s";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }

        /// <summary>
        /// RoleType.None returns "None" instead of throwing. GetRoleType never returns None, so
        /// this case is reached only with a RoleType obtained some other way.
        /// </summary>
        public static string GetRoleTypeConstantFromEnum(RoleType enmRoleType)
        {
            switch (enmRoleType)
            {
                case RoleType.None:
                    return "None";

                case RoleType.Registrant:
                    return "Registrant";

                case RoleType.Bureau:
                    return "Bureau";

                case RoleType.Company:
                    return "Company";

                case RoleType.Employee:
                     return "Employee";

                default:
                    throw new ArgumentNullException("Unexpected enumeration.");
            }
        }
        /// <summary>
        /// Instance variant: for the ten named roles it writes the role text to rstrRole and
        /// returns true. None and any unlisted value return false and leave rstrRole as the caller
        /// passed it. Every case sets blnResult itself, so the initial true is never the value
        /// returned.
        /// </summary>
        public bool GetRoleConstantFromEnum(Role venmRole, ref string rstrRole)
        {
            bool blnResult = true;

            switch (venmRole)
            {
                case Role.None:
                    blnResult = false;
                    break;

                case Role.Registrant:
                    rstrRole = "Registrant";
                    blnResult = true;
                    break;

                case Role.PortalAdministrator:
                    rstrRole = "Portal Administrator";
                    blnResult = true;
                    break;

                case Role.PortalCreator:
                    rstrRole = "Portal Creator";
                    blnResult = true;
                    break;

                case Role.PortalEditor:
                    rstrRole = "Portal Editor";
                    blnResult = true;
                    break;

                case Role.CompanyAdministrator:
                    rstrRole = "Company Administrator";
                    blnResult = true;
                    break;

                case Role.CompanyCreator:
                    rstrRole = "Company Creator";
                    blnResult = true;
                    break;

                case Role.CompanyEditor:
                    rstrRole = "Company Editor";
                    blnResult = true;
                    break;

                case Role.CompanyReader:
                    rstrRole = "Company Reader";
                    blnResult = true;
                    break;

                case Role.Employee:
                    rstrRole = "Employee";
                    blnResult = true;
                    break;

                case Role.TalmevikAdmin:
                    rstrRole = "Talmevik Admin";
                    blnResult = true;
                    break;

                default:
                    blnResult = false;
                    break;
            }

            return blnResult;
        }

        /// <summary>
        /// Static variant with the same eleven cases and texts as the instance method above. It
        /// reports None or an unlisted role as the initial empty string instead of false, so the
        /// two lists must be kept in step when a role is added.
        /// </summary>
        public static string GetRoleConstantFromEnum(Role venmRole)
        {
            string strResult = "";

            switch (venmRole)
            {
                case Role.None:
                    break;

                case Role.Registrant:
                    strResult = "Registrant";
                    break;

                case Role.PortalAdministrator:
                    strResult = "Portal Administrator";
                    break;

                case Role.PortalCreator:
                    strResult = "Portal Creator";
                    break;

                case Role.PortalEditor:
                    strResult = "Portal Editor";
                    break;

                case Role.CompanyAdministrator:
                    strResult = "Company Administrator";
                    break;

                case Role.CompanyCreator:
                    strResult = "Company Creator";
                    break;

                case Role.CompanyEditor:
                    strResult = "Company Editor";
                    break;

                case Role.CompanyReader:
                    strResult = "Company Reader";
                    break;

                case Role.Employee:
                    strResult = "Employee";
                    break;

                case Role.TalmevikAdmin:
                    strResult = "Talmevik Admin";
                    break;
            }

            return strResult;
        }

        /// <summary>
        /// NoAccess reads as "None", not as its enum name. A Permission value outside the four
        /// listed has no default branch and returns the initial empty string.
        /// </summary>
        public static string GetPermissionConstantFromEnum(Permission venmPermission)
        {
            string strResult = "";

            switch (venmPermission)
            {
                case Permission.Create:
                    strResult = "Create";
                    break;

                case Permission.NoAccess:
                    strResult = "None";
                    break;

                case Permission.Read:
                    strResult = "Read";
                    break;

                case Permission.Update:
                    strResult = "Update";
                    break;
            }

            return strResult;
        }

        /// <summary>
        /// Reverse of GetRoleConstantFromEnum, but it has no case for "Portal Creator", "Company
        /// Creator" or "Talmevik Admin". That text returns false and leaves renmRole unchanged.
        /// </summary>
        public bool GetRoleEnumFromConstant(string vstrRole, ref Role renmRole)
        {
            bool blnResult = true;

            switch (vstrRole)
            {
                // The enum is set to None, yet the result is false. A caller that checks only the
                // bool therefore sees "None" the same as unknown text, even though renmRole has
                // already been overwritten.
                case "None":
                    renmRole = Role.None;
                    blnResult = false;
                    break;

                case "Registrant":
                    renmRole = Role.Registrant;
                    blnResult = true;
                    break;

                case "Portal Administrator":
                    renmRole = Role.PortalAdministrator;
                    blnResult = true;
                    break;

                case "Portal Editor":
                    renmRole = Role.PortalEditor;
                    blnResult = true;
                    break;

                case "Company Administrator":
                    renmRole = Role.CompanyAdministrator;
                    blnResult = true;
                    break;

                case "Company Editor":
                    renmRole = Role.CompanyEditor;
                    blnResult = true;
                    break;

                case "Company Reader":
                    renmRole = Role.CompanyReader;
                    blnResult = true;
                    break;

                case "Employee":
                    renmRole = Role.Employee;
                    blnResult = true;
                    break;

                default:
                    blnResult = false;
                    break;
            }

            return blnResult;
        }


        /// <summary>
        /// Writes the text for three connection states, which are the texts
        /// GetConnectionStatusEnumFromConstant matches. An unlisted value returns false and leaves
        /// strConnectionStatus unchanged.
        /// </summary>
        public bool GetConnectionStatusConstantFromEnum(ConnectionStatus enmConnectionStatus, ref string strConnectionStatus)
        {
            bool blnResult = true;

            switch (enmConnectionStatus)
            {
                case ConnectionStatus.None:
                    strConnectionStatus = "None";
                    break;

                case ConnectionStatus.NotConnected:
                    strConnectionStatus = "Not Connected";
                    break;

                case ConnectionStatus.Connected:
                    strConnectionStatus = "Connected";
                    break;

                default:
                    blnResult = false;
                    break;
            }

            return blnResult;
        }

        /// <summary>
        /// Exact, case-sensitive reverse of the method above. "not connected", any other text or
        /// null goes to default, returns false and leaves the enum argument unchanged.
        /// </summary>
        public bool GetConnectionStatusEnumFromConstant(string strConnectionStatus, ref ConnectionStatus enmConnectionStatus)
        {
            bool blnResult = true;

            switch (strConnectionStatus)
            {
                case "None":
                    enmConnectionStatus = ConnectionStatus.None;
                    break;

                case "Not Connected":
                    enmConnectionStatus = ConnectionStatus.NotConnected;
                    break;

                case "Connected":
                    enmConnectionStatus = ConnectionStatus.Connected;
                    break;

                default:
                    blnResult = false;
                    break;
            }

            return blnResult;
        }


        /// <summary>
        /// These texts match the ones GetLicenceStatusEnumFromConstant reads. With no default case,
        /// an unlisted value leaves strLicenceStatus unchanged.
        /// </summary>
        public bool GetLicenceStatusConstantFromEnum(LicenceStatus enmLicenceStatus, ref string strLicenceStatus)
        {
            bool blnResult = true;

            switch (enmLicenceStatus)
            {
                case LicenceStatus.None:
                    strLicenceStatus = "None";
                    break;

                case LicenceStatus.Active:
                    strLicenceStatus = "Active";
                    break;

                case LicenceStatus.Expired:
                    strLicenceStatus = "Expired";
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Reverse of the licence mapping. Text other than the three listed leaves
        /// enmConnectionStatus as it was passed in.
        /// </summary>
        public bool GetLicenceStatusEnumFromConstant(string strLicenceStatus, ref LicenceStatus enmConnectionStatus)
        {
            bool blnResult = true;

            switch (strLicenceStatus)
            {
                case "None":
                    enmConnectionStatus = LicenceStatus.None;
                    break;

                case "Active":
                    enmConnectionStatus = LicenceStatus.Active;
                    break;

                case "Expired":
                    enmConnectionStatus = LicenceStatus.Expired;
                    break;
            }
            return blnResult;
        }

        public bool GetEmailConfirmedConstantFromEnum(EmailConfirmed enmEmailConfirmed, ref string strEmailConfirmed)
        {
            bool blnResult = true;

            switch (enmEmailConfirmed)
            {
                case EmailConfirmed.None:
                    strEmailConfirmed = "None";
                    break;

                case EmailConfirmed.Pending:
                    strEmailConfirmed = "Pending";
                    break;

                case EmailConfirmed.Complete:
                    // This text has a trailing space, and GetEmailConfirmedEnumFromConstant
                    // matches only "Complete " with that space. Trimming either side stops
                    // Complete from round-tripping, and plain "Complete" is not recognised.
                    strEmailConfirmed = "Complete ";
                    break;
            }

            return blnResult;
        }

        /// <summary>
        /// Recognises the three texts written by the method above, including the trailing space on
        /// "Complete ". Any other text leaves enmEmailConfirmed unchanged.
        /// </summary>
        public bool GetEmailConfirmedEnumFromConstant(string strEmailConfirmed, ref EmailConfirmed enmEmailConfirmed)
        {
            bool blnResult = true;

            switch (strEmailConfirmed)
            {
                case "None":
                    enmEmailConfirmed = EmailConfirmed.None;
                    break;

                case "Pending":
                    enmEmailConfirmed = EmailConfirmed.Pending;
                    break;

                case "Complete ":
                    enmEmailConfirmed = EmailConfirmed.Complete;
                    break;
            }

            return blnResult;
        }


        /// <summary>
        /// Writes one of three session texts, which GetSessionStatusEnumFromConstant matches. An
        /// unlisted value leaves strSessionStatus unchanged because there is no default case.
        /// </summary>
        public bool GetSessionStatusConstantFromEnum(SessionStatus enmSessionStatus, ref string strSessionStatus)
        {
            bool blnResult = true;

            switch (enmSessionStatus)
            {
                case SessionStatus.None:
                    strSessionStatus = "None";
                    break;

                case SessionStatus.Active:
                    strSessionStatus = "Active";
                    break;

                case SessionStatus.Ended:
                    strSessionStatus = "Ended";
                    break;
            }

            return blnResult;
        }

        public bool GetSessionStatusEnumFromConstant(string strSessionStatus, ref EmailConfirmed enmSessionStatus)
        {
            bool blnResult = true;

            switch (strSessionStatus)
            {
                case "None":
                    enmSessionStatus = EmailConfirmed.None;
                    break;

                case "Active":
                    enmSessionStatus = EmailConfirmed.Pending;
                    break;

                case "Ended":
                    enmSessionStatus = EmailConfirmed.Complete;
                    break;
            }

            return blnResult;
        }

        /// <summary>
        /// Only NotSent and Sent produce text. Downloaded shares the default branch, so it returns
        /// false and leaves rstrRowSyncState unchanged, just as an unknown value does.
        /// </summary>
        public bool GetRowSyncStateConstantFromEnum(RowSyncState venmRowSyncState, ref string rstrRowSyncState)
        {
            bool blnResult = true;

            switch (venmRowSyncState)
            {
                case RowSyncState.NotSent:
                    rstrRowSyncState = "Not Sent";
                    blnResult = true;
                    break;

                case RowSyncState.Sent:
                    rstrRowSyncState = "Sent";
                    blnResult = true;
                    break;

                case RowSyncState.Downloaded:
                default:
                    blnResult = false;
                    break;
            }

            return blnResult;
        }

        public bool GetRowSyncStateEnumFromConstant(string vstrRowSyncState, ref RowSyncState renmRowSyncState)
        {
            bool blnResult = true;

            switch (vstrRowSyncState)
            {
                case "Not Sent":
                    renmRowSyncState = RowSyncState.NotSent;
                    blnResult = false;
                    break;

                case "Sent":
                    renmRowSyncState = RowSyncState.Sent;
                    blnResult = false;
                    break;

                default:
                    blnResult = false;
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// The three row states map to their own names. Any other value returns false, with
        /// rstrRowState left as it was passed.
        /// </summary>
        public bool GetRowStateConstantFromEnum(RowState venmRowState, ref string rstrRowState)
        {
            bool blnResult = true;

            switch (venmRowState)
            {
                case RowState.None:
                    rstrRowState = "None";
                    blnResult = true;
                    break;

                case RowState.Active:
                    rstrRowState = "Active";
                    blnResult = true;
                    break;
 
                case RowState.Deleted:
                    rstrRowState = "Deleted";
                    blnResult = true;
                    break;

                default:
                    blnResult = false;
                    break;
            }

            return blnResult;
        }

        /// <summary>
        /// Sets renmRowState for the exact texts "None", "Active" and "Deleted". Any other text, or
        /// null, leaves it unchanged.
        /// </summary>
        public bool GetRowStateEnumFromConstant(string vstrRowState, ref RowState renmRowState)
        {
            bool blnResult = true;

            switch (vstrRowState)
            {
                case "None":
                    renmRowState = RowState.None;
                    blnResult = false;
                    break;

                case "Active":
                    renmRowState = RowState.Active;
                    blnResult = false;
                    break;

                case "Deleted":
                    renmRowState = RowState.Deleted;
                    blnResult = false;
                    break;

                default:
                    blnResult = false;
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Static, but uses the ref-and-bool style of the instance methods. The four PortalStatus
        /// values map to their own names, and an unlisted value leaves rstrPortalStatus unchanged.
        /// </summary>
        public static bool GetSignUpStatusConstantFromEnum(PortalStatus venmPortalStatus, ref string rstrPortalStatus)
        {
            bool blnResult = true;

            switch (venmPortalStatus)
            {
                case PortalStatus.None:
                    rstrPortalStatus = "None";
                    break;

                case PortalStatus.Active:
                    rstrPortalStatus = "Active";
                    break;

                case PortalStatus.Inactive:
                    rstrPortalStatus = "Inactive";
                    break;

                case PortalStatus.Suspended:
                    rstrPortalStatus = "Suspended";
                    break;
            }

            return blnResult;
        }

        /// <summary>
        /// Returns a full status sentence for each state instead of the enum name, and an unlisted
        /// value gives the initial empty string. GetDatabaseCreationStateEnumFromConstant reads
        /// these sentences back.
        /// </summary>
        public static string GetDatabaseCreationStateConstantFromEnum(DatabaseCreationState venmDatabaseCreationState)
        {
            string strResult = "";

            switch (venmDatabaseCreationState)
            {
                case DatabaseCreationState.Creating:
                    strResult = "Creating Database";
                    break;

                case DatabaseCreationState.Created:
                    strResult = "Database Created Successfully";
                    break;

                case DatabaseCreationState.Failed:
                    strResult = "Database Creation Failed";
                    break;
            }
            return strResult;
        }

        /// <summary>
        /// Matches the three sentences written above exactly. The order of the cases does not
        /// matter, because a string switch tests each label for equality. Any other text leaves
        /// enmDatabaseCreationState unchanged.
        /// </summary>
        public bool GetDatabaseCreationStateEnumFromConstant(string strDatabaseCreationState, ref DatabaseCreationState enmDatabaseCreationState)
        {
            bool blnResult = true;

            switch (strDatabaseCreationState)
            {
                case "Database Created Successfully":
                    enmDatabaseCreationState = DatabaseCreationState.Created;
                    break;

                case "Creating Database":
                    enmDatabaseCreationState = DatabaseCreationState.Creating;
                    break;

                case "Database Creation Failed":
                    enmDatabaseCreationState = DatabaseCreationState.Failed;
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Event names are lower case and matched exactly, so "Bounce", null or any event not
        /// listed leaves enmEmailStatus unchanged.
        /// </summary>
        public static bool GetEmailStatusEnumFromEmailStatusSendGridResponseConstant(string strEmailStatusSendGridResponse, ref EmailStatus enmEmailStatus)
        {
            bool blnResult = true;

            //Reference for Send Grid Events https://sendgrid.com/docs/API_Reference/Event_Webhook/events.html 

            switch (strEmailStatusSendGridResponse)
            {
                // Names differ from the enum members, for example "open" gives Opened,
                // "spamreport" gives MarkedAsSpam and "unsubscribe" gives UnsubscribedFrom, so
                // each mapping must be read here and not inferred.
                case "bounce":
                    enmEmailStatus = EmailStatus.Bounced;
                    break;

                case "click":
                    enmEmailStatus = EmailStatus.Clicked;
                    break;

                case "deferred":
                    enmEmailStatus = EmailStatus.Deferred;
                    break;

                case "delivered":
                    enmEmailStatus = EmailStatus.Delivered;
                    break;

                case "dropped":
                    enmEmailStatus = EmailStatus.Dropped;
                    break;

                case "open":
                    enmEmailStatus = EmailStatus.Opened;
                    break;

                case "processed":
                    enmEmailStatus = EmailStatus.Processed;
                    break;

                case "spamreport":
                    enmEmailStatus = EmailStatus.MarkedAsSpam;
                    break;

                case "unsubscribe":
                    enmEmailStatus = EmailStatus.UnsubscribedFrom;
                    break;
            }

            return blnResult;
        }
    }
}
