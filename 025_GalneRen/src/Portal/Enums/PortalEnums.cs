/*
 * Numeric codes for the portal side: user kinds and roles, e-mail, record, licence, portal and
 * session states, access levels, sync and row states, release timings for payslips, P45s and P60s,
 * notification settings, environments and error codes. No member has an explicit value, so each
 * enum counts from 0 in declaration order. A name that appears in two enums does not promise the
 * same number.
 */
namespace GalneRen.Portal.Enums
{
    public enum UserType
    {
        Undefined,
        Registrant,
        User,
        Employee
    }
    /// <summary>
    /// Registrant is 1 here and in Role, but Employee is 4 here and 9 in Role, so the two types
    /// cannot be cast into each other through their numbers.
    /// </summary>
    public enum RoleType
    {
        None,
        Registrant,
        Bureau,
        Company,
        Employee
    }

    /// <summary>
    /// Numbers follow declaration order, from Registrant 1 to TalmevikAdmin 10. New roles go last.
    /// </summary>
    public enum Role
    {
        None,
        Registrant,
        PortalAdministrator,
        PortalCreator,
        PortalEditor,
        CompanyAdministrator,
        CompanyCreator,
        CompanyEditor,
        CompanyReader,
        Employee,
        TalmevikAdmin
    }

    public enum EmailStatus
    {
        Unsent ,
        Accepted ,
        Processed ,
        Failed ,
        Dropped ,
        Deferred ,
        Delivered ,
        Bounced ,
        Opened ,
        Clicked ,
        UnsubscribedFrom ,
        MarkedAsSpam

    }

    /// <summary>
    /// SuccessfulWithWarnings (3) is a value of its own, so a test for equality with Successful (1)
    /// does not match it.
    /// </summary>
    public enum RecordStatus
    {
        None,
        Successful,
        Failed,
        SuccessfulWithWarnings

    }
    public enum ReportStage
    {
        Checking,
        Checked,
        Final

    }

    public enum UserEmailStatus
    {
        None ,
        NotVerified,
        AwaitingVerification,
        Verified

    }

    public enum LicenceStatus
    {
        None,
        Active,
        Expired
    }

    public enum PortalStatus
    {
        None,
        Active,
        Suspended,
        Inactive
    }

    /// <summary>
    /// CompanyPortalAccess and EmployeePortalAccess have the same names with the same numbers, 0 to
    /// 2.
    /// </summary>
    public enum CompanyPortalAccess
    {
        None ,
        Payslips,
        SelfService

    }
    public enum EmployeePortalAccess
    {
        None ,
        Payslips ,
        SelfService

    }

    /// <summary>
    /// Numbered as Pensions.Enums.NESTSubmissionStatus is, with Successful at 3, while
    /// SubmissionStatus below puts Successful at 1.
    /// </summary>
    public enum PortalSubmissionStatus
    {
        None ,
        Pending,
        Partial,   
        Successful ,
        Failed 

    }

    public enum PortalProcessState
    {
        Unprocessed,
        Downloaded,
        Processed ,
        Rejected 

    }

    /// <summary>
    /// Access rises in declaration order from NoAccess (0), the default, to Create (3).
    /// </summary>
    public enum Permission
    {
        NoAccess,
        Read,
        Update ,
         Create


    }

    public enum PortalRowStatus
    {
        SendAndCreate,
        Sent,
        SendAndUpdate
    }

    public enum PortalSynchronisation
    {
        DoNotSync ,
        SyncWithPortal 

    }

    public enum PortalFieldExistsInLocalDB
    {
        None ,
        Exists ,
        NotPresent,
        RequiresConversion
    }

    public enum ConnectionStatus
    {
        None ,
        NotConnected ,
        Connected

    }


    /// <summary>
    /// This shares its name with GalneRen.Payroll.Enums.SubmissionStatus but not its values: here
    /// Successful is 1 and Failed is 3. Qualify the name when both namespaces are imported.
    /// </summary>
    public enum SubmissionStatus
    {
        None,
        Successful ,
        Partial,
        Failed

    }

    public enum TempSyncOperation
    {
        None,
        Update,
        Backprocess,
        Delete

    }

    public enum RowSyncState
    {
        NotSent,
        Downloaded,
        Sent,
        Reject

    }

    public  enum PortalSyncCategory
    {
        Company, 
        All 
    }

    public enum PortalSettingType
    {
        None,
        Company,
        Bureau

    }

    public enum RowState
    {
        None ,
        Active ,
        Deleted,
        Processed
        

    }

    /// <summary>
    /// EmailConfirmed and EmailActivationStatus number None, Pending and Complete alike, 0 to 2.
    /// </summary>
    public enum EmailConfirmed
    {
        None ,
        Pending,
        Complete,

    }
    public enum PortalActivationStatus
    {
        None,
        NotActive,
        Active

    }
    public enum EmailActivationStatus
    {
        None,
        Pending,
        Complete,

    }

    /// <summary>
    /// OnUpload is 1 and OnLastPayDay 2 in both P45ReleaseTiming and P60ReleaseTiming; only
    /// P60ReleaseTiming has a third choice, On6thApril (3).
    /// </summary>
    public enum P45ReleaseTiming
    {
        None ,
        OnUpload,
        OnLastPayDay
    }
    public enum P60ReleaseTiming
    {
        None ,
        OnUpload,
        OnLastPayDay,
        On6thApril
    }

    /// <summary>
    /// OnUpload is 1 here too; OnPayslipDate takes the 2 that the P45 and P60 timings give to
    /// OnLastPayDay.
    /// </summary>
    public enum PayslipReleaseTiming
    {
        None ,
        OnUpload,
        OnPayslipDate
    }

    public enum PayslipType
    {
        QP1 ,
        OPHZ1 
    }

    public enum NotificationStatus
    {
        None,
        Sent,
        Read

    }

    /// <summary>
    /// Counted from Custom (0) to CompanyEmployeeReportsUploaded (16); new settings go last, as an
    /// insertion renumbers every later setting.
    /// </summary>
    public enum NotificationSettingType
    {
        Custom,
        EmployeeNewPayslip,
        EmployeeP60,
        EmployeeP45,
        CompanyEOYTotal,        
        CompanyReports,
        CompanyAdministratorInvite,
        EmployeeActivationInvitePortalCreation,
        EmployeeActivationInviteSyncCreation,                        
        UserNewRecordRejectionFromDesktopAdmin,
        UserUpdateRejectionFromDesktopAdmin,
        UserPasswordChange,
        UserMobileChange,
        EmployeePersonalDetailsChange,
        UserFailedAccessEmail,
        TalmevikEmailFailureMessage,
        CompanyEmployeeReportsUploaded,

    }

    public enum NotificationEditState
    {
        Default,
        Edited

    }

    public enum EmailNotificationType
    {
        UserSignUp ,
        PayslipUploaded ,
        P45Uploaded  ,
        P60Uploaded
    }

    public enum DatabaseCreationState
    {
        None ,
        Creating,
        Created ,
        Failed 

    }

    public enum PrimaryRecipient
    {
        CompanyAdmin,
        Employee,
        User,
        Talmevik
    }

    /// <summary>
    /// Never (0) is the default, so an unset option reads as Never.
    /// </summary>
    public  enum HMRCRemittancePaymentOptions
        
    {
        Never,
        OnUpload,
        OnLastDayOfMonth,
        On6thOfFollowingMonth

    }

    public enum PortalEnvironment
    {
        Development,
        Testing,
        Staging,
        Production

    }

    public enum EmployeeCreateCompletionStatus
    {
        NotComplete,
        Complete

    }

    /// <summary>
    /// Bureau is 1, Company 2 and Employee 3 here, one less than the same names in RoleType.
    /// </summary>
    public enum ParentElement
    {
        None ,
        Bureau ,
        Company ,
        Employee 

    }

    public enum SessionStatus
    {
        None ,
        Active ,
        Ended
    }

    public enum ErrorCode
    {
        None ,
        UserAlreadyExists ,
        EntityExists 
    }
}
