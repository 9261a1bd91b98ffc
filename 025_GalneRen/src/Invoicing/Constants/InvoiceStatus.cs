/*
 * Holds the nine invoice status strings: the "(None)" placeholder, then building, approval,
 * generation, sending and payment, plus cancelled and credited. Only the texts are defined here;
 * nothing in this class enforces an order of or moves between them.
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceStatus
    {
        public const string strNone = "(None)";
        public const string strBuilding = "Building";
        public const string strWaitingForApproval = "Waiting for Approval";
        public const string strApproved = "Approved";
        public const string strGenerated = "Generated";
        public const string strSent = "Sent";
        public const string strPaid = "Paid";
        public const string strCancelled = "Cancelled";
        public const string strCredited = "Credited";
    }
}
