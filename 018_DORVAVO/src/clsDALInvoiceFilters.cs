using System;
using Enums = GalneRen.Invoicing.Enums;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsDALInvoiceFilters : clsDALFilters
    {
        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private int mintFKCompany;
        /// <summary>
        /// A key of 0 is the default, and so is an empty date filter, DateTime.MinValue, which
        /// callers must treat as no bound.
        /// </summary>
        public int intFKCompany
        {
            get { return mintFKCompany; }
            set { this.mintFKCompany = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private string mstrCompanyReference;
        /// <summary>
        /// Strings default to null, not empty, so readers must handle null as no filter.
        /// </summary>
        public string strCompanyReference
        {
            get { return mstrCompanyReference; }
            set { this.mstrCompanyReference = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private DateTime mdtmInvoiceDateFrom;
        /// <summary>
        /// The from and to dates are independent and never checked for order, so a from date after
        /// the to date is stored as given.
        /// </summary>
        public DateTime dtmInvoiceDateFrom
        {
            get { return mdtmInvoiceDateFrom; }
            set { this.mdtmInvoiceDateFrom = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private DateTime mdtmInvoiceDateTo;
        public DateTime dtmInvoiceDateTo
        {
            get { return mdtmInvoiceDateTo; }
            set { this.mdtmInvoiceDateTo = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private string mstrInvoiceNumber;
        public string strInvoiceNumber
        {
            get { return mstrInvoiceNumber; }
            set { this.mstrInvoiceNumber = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private int mintInvoiceTotal;
        /// <summary>
        /// Held as an int, so a total with a fractional part cannot be expressed in this filter.
        /// </summary>
        public int intInvoiceTotal
        {
            get { return mintInvoiceTotal; }
            set { this.mintInvoiceTotal = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private Enums.InvoiceStatus menmStatus;
        /// <summary>
        /// Named with an int prefix but typed as the invoicing enum; its default is the enum member
        /// whose value is 0.
        /// </summary>
        public Enums.InvoiceStatus intenmStatus
        {
            get { return menmStatus; }
            set { this.menmStatus = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private DateTime mdtmPaymentDue;
        public DateTime dtmPaymentDue
        {
            get { return mdtmPaymentDue; }
            set { this.mdtmPaymentDue = value; }
        }

        public clsDALInvoiceFilters()
        {

        }
    }
}
