namespace DraleRix.UserManagement.Enums
{
    /// <summary>
    /// Specifies the type of Permission.
    /// </summary>
    public enum InvoicingPermission
    {
        /// <summary>
        /// Numbers are explicit and stored. Their order does not make one permission include
        /// another.
        /// </summary>
        None = 0,
        View = 1,
        Build = 2,
        Approve = 3,
        MarkAsPaid = 4
    }
    
}
