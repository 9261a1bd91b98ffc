/*
 * Invoicing access steps, numbered None (0) through MarkAsPaid (4).
 */
namespace  GalneRen.UserManagement.Enums
{
    public  enum InvoicingPermission
    {
        None,
        View,
        Build,
        Approve,
        MarkAsPaid

    }

}
