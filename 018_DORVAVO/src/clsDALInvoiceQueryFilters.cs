using System;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsDALInvoiceQueryFilters
    {
        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private int mintFKInvoice;
        /// <summary>
        /// The backing field says FK and the property says PK; both hold the invoice key.
        /// </summary>
        public int intPKInvoice
        {
            get { return mintFKInvoice; }
            set { this.mintFKInvoice = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private int mintFKCompany;
        public int intFKCompany
        {
            get { return mintFKCompany; }
            set { this.mintFKCompany = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private DateTime mdtmInvoiceDate;
        public DateTime dtmInvoiceDate
        {
            get { return mdtmInvoiceDate; }
            set { this.mdtmInvoiceDate = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private DateTime mdtmDateToAutoPopulateFrom;
        /// <summary>
        /// Defaults to DateTime.MinValue when not set, like the other date filters here.
        /// </summary>
        public DateTime dtmDateToAutoPopulateFrom
        {
            get { return mdtmDateToAutoPopulateFrom; }
            set { this.mdtmDateToAutoPopulateFrom = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private GalneRen.Invoicing.Enums.InvoiceStatus menmInvoiceStatus;
        public GalneRen.Invoicing.Enums.InvoiceStatus intenmInvoiceStatus
        {
            get { return menmInvoiceStatus; }
            set { this.menmInvoiceStatus = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Invoice form
        /// </summary>
        private GalneRen.Payroll.Enums.PayFrequency menmPayFrequency;
        /// <summary>
        /// Enum typed despite the int prefix, so it defaults to the PayFrequency value 0 unless
        /// assigned.
        /// </summary>
        public GalneRen.Payroll.Enums.PayFrequency intenmPayFrequency
        {
            get { return menmPayFrequency; }
            set { this.menmPayFrequency = value; }
        }

        public clsDALInvoiceQueryFilters()
        {

        }
    }
}
