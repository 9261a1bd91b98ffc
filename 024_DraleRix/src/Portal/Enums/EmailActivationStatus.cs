namespace DraleRix.Portal.Enums
{
    /// <summary>
    /// Specifies the status of Email Activation.
    /// </summary>
    public enum EmailActivationStatus
    {
        /// <summary>
        /// Activation/deactivation hasn't been requested.
        /// </summary>
        None,

        /// <summary>
        /// Request to portal to activate email has been received, waiting for confirmation
        /// </summary>
        Pending,

        /// <summary>
        /// Request to activate email address has been received and portal has confirmed.  
        /// </summary>
        Complete
    }
}
