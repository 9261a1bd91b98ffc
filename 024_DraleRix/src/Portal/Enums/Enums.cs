using System.ComponentModel;
using System.Linq;

namespace DraleRix.Portal.Enums
{
    /// <summary>
    /// Specifies the status of Update being sent to the portal.
    /// </summary>
    public enum PortalRowStatus
    {
        /// <summary>
        /// Specifies that the record has been added to send up. This will create the record in the Portal.
        /// </summary>
        [Description("Send and Create")]
        SendAndCreate = 0,

        /// <summary>
        /// Specifies that the record has already been sent bur we have received another change, so we need that status set back to "send and create" again.
        /// </summary>
        [Description("Sent")]
        Sent = 1,

        /// <summary>
        /// Specifies that the record has already been sent, but we know that this record exists at the portal and needs to be updated.
        /// </summary>
        [Description("Send and Update")]
        SendAndUpdate = 2,
    }

    /// <summary>
    /// Specifies if we have downloaded from this row from the Portal.
    /// </summary>
    public enum RowSyncState
    {
        /// <summary>
        /// Specifies that the record has not been sent to the Portal site.
        /// </summary>
        [Description("Not Sent")]
        NotSent = 0,

        /// <summary>
        /// Specifies that the record has been downloaded into the portal. this will never be updated and should be left to keep a full history.
        /// </summary>
        [Description("Downloaded")]
        Downloaded = 1,

        /// <summary>
        /// Specifies that the record has been sent to the Portal site.
        /// </summary>
        [Description("Sent")]
        Sent = 2,
    }

    /// <summary>
    /// Implicit values from 0; None is the default.
    /// </summary>
    public enum PortalStatus
    { 
        None,
        Active,
        Suspended,
        Inactive
    }

    public enum PortalSettingType
    {
        /// <summary>
        /// PortalSettingType shares its member names with CredentialType but has no DB value.
        /// </summary>
        None,
        Company,
        Bureau
    }

    public enum UserType
    {
        /// <summary>
        /// Undefined is 0 so an unset type is not mistaken for a real one.
        /// </summary>
        Undefined = 0,
        Registrant = 1,
        User = 2,
        Employee = 3
    }

    public enum PortalActivationStatus
    {
        /// <summary>
        /// None (0) is separate from NotActive (1).
        /// </summary>
        None,
        NotActive,
        Active
    }

    /// <summary>
    /// Specifies the processing state of Portal Data.
    /// </summary>
    public enum PortalProcessState
    {
        /// <summary>
        /// Not downloaded or processed.
        /// </summary>
        Unprocessed = 0,

        /// <summary>
        /// Downloaded but still to process.
        /// </summary>
        Downloaded = 1,

        /// <summary>
        /// Downloaded and processed.
        /// </summary>
        Processed = 2,

        /// <summary>
        /// Rejected for some reason.
        /// </summary>
        Rejected = 3,

    }

    /// <summary>
    /// Specifies the way we sync with the Portal.
    /// </summary>
    public enum PortalSynchronisation
    {
        /// <summary>
        /// No Portal syncing.
        /// </summary>
        DoNotSync = 0,
        /// <summary>
        /// Portal Syncing is on.
        /// </summary>
        SyncWithPortal = 1,

    }

    /// <summary>
    /// Implicit values from 0; None is the default.
    /// </summary>
    public enum TempSyncOperation
    { 
        None,
        Update,
        Backprocess,
        Delete
    }
    /// <summary>
    /// Specifies the state of the row enabled by the user.
    /// </summary>
    public enum RowState
    {
        /// <summary>
        /// The row has no state, this is should not happen
        /// </summary>
        None,
        /// <summary>
        /// The row is active and can be viewed
        /// </summary>
        Active,
        /// <summary>
        /// The row has been deleted
        /// </summary>
        Deleted
    };

    /// <summary>
    /// Specifies the status of a Session.
    /// </summary>
    public enum SessionStatus
    {
        /// <summary>
        /// No Session Status found.
        /// </summary>
        None,

        /// <summary>
        /// Session is active.
        /// </summary>
        Active,

        /// <summary>
        /// Session has ended.
        /// </summary>
        Ended
    }

    /// <summary>
    /// Specifies the environment that the portal is being used in.
    /// </summary>    
    public enum PortalEnvironment
    {
        /// <summary>
        /// For development only..
        /// </summary>
        Development = 0,

        /// <summary>
        /// Specifies we are in the Beta testing environment.
        /// </summary>
        Testing = 1,

        /// <summary>
        /// Specifies we are in staging environment but is designed to backup up data amd check data structures.
        /// </summary>
        Staging = 2,

        /// <summary>
        /// For a fully working production version direct to the real portal database. 
        /// </summary>
        Production = 3
    };

    /// <summary>
    /// Specifies the status of Portal Registration.
    /// </summary>
    public enum PortalSubmissionStatus
    {
        /// <summary>
        /// Not part of any submission yet.
        /// </summary>
        None,

        /// <summary>
        /// No Submission found.
        /// </summary>
        Pending,

        /// <summary>
        /// Partial Submission successful.
        /// </summary>
        Partial,

        /// <summary>
        /// Submission successful.
        /// </summary>
        Successful,

        /// <summary>
        /// Submission failed.
        /// </summary>
        Failed
    }


    /// <summary>
    /// Specifies the Submission Status.
    /// </summary>
    public enum SubmissionStatus
    {
        /// <summary>
        /// No Submission Status.
        /// </summary>
        None,
     
        /// <summary>
        /// Submission successful.
        /// </summary>
        Successful,

        /// <summary>
        /// Partial Submission successful.
        /// </summary>
        Partial,

        /// <summary>
        /// Submission failed.
        /// </summary>
        Failed
    }

    /// <summary>
    /// Specifies the status of a record.
    /// </summary>
    public enum RecordStatus
    {
        /// <summary>
        /// Implicit values from 0. SuccessfulWithWarnings is last (3), so it does not fall between
        /// Successful and Failed by number.
        /// </summary>
        None,
        Successful,
        Failed,
        SuccessfulWithWarnings
    }

    public enum Role
    {

        /// <summary>
        /// None is explicitly 0; later roles are implicit, from Registrant 1 to Employee 9.
        /// Inserting a role shifts all of the roles after it.
        /// </summary>
        None=0,
        
        /// <summary>
        /// Unregistered User
        /// </summary>
        Registrant,

        /// <summary>
        /// Administrator of the Portal System
        /// </summary>
        PortalAdministrator,

        /// <summary>
        /// Creator for all companies in the portal
        /// </summary>
        PortalCreator,

        /// <summary>
        /// Executive for all companies in the portal
        /// </summary>
        PortalEditor,

        /// <summary>
        /// Administrator of the Company
        /// </summary>
        CompanyAdministrator,

        /// <summary>
        /// Creator for the assigned Company
        /// </summary>
        CompanyCreator,

        /// <summary>
        /// Senior executive for the assigned Company
        /// </summary>
        CompanyEditor,

        /// <summary>
        /// Company User with read-only privileges
        /// </summary>
        CompanyReader,

        /// <summary>
        /// Employee of the Company
        /// </summary>
        Employee,
    };             

}
