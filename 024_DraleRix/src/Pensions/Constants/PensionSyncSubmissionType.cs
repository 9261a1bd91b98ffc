/*
 * Submission type labels covering intermediary setup, authorisation, membership and contributions,
 * plus job, job error and worker instruction entries.
 */
namespace DraleRix.Pensions.Constants
{
    public class PensionSyncSubmissionType
    {
        public const string strNONE = "None";
        /// <summary>
        /// This has the same text as strPENSION_PLAYPEN in PensionSyncDestination, and
        /// strMEMBERSHIP matches membership texts in PensionFileSubmissionType. A stored string
        /// alone does not show which class it came from.
        /// </summary>
        public const string strPENSION_PLAYPEN = "Pension Playpen";
        public const string strINTERMEDIARY = "Intermediary";
        public const string strINTERMEDIARY_SCOPE = "Intermediary Scope";
        public const string strINTERMEDIARY_CREDENTIALS = "Intermediary Credentials";
        public const string strSMT_AUTHORISATION = "SMT Authorisation";
        public const string strMEMBERSHIP_AND_CONTRIBUTIONS = "Membership and Contributions";
        public const string strMEMBERSHIP = "Membership";
        public const string strCONTRIBUTIONS = "Contributions";

        public const string strJOB = "Job";
        public const string strJOB_ERROR = "Job Error";
        public const string strWORKER_INSTRUCTION = "Worker Instruction";
        
    }
}
