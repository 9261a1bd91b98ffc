using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Per-pay National Insurance summary. Each BF field pairs with the current-period field of the
    /// same name, for example decBFNIEE with decNIEE, so a change to one set should be mirrored in
    /// the other.
    /// </summary>
    public class PayNI
    {
        private decimal _decBFNIEarnings;
        private decimal _decBFNIEE;
        private decimal _decBFNIEeRefund;
        private decimal _decBFNIER;
        private decimal _decBFNIErRefund;
        private decimal _decBFNIGrs;
        private decimal _decBFNITotal;
        private decimal _decNIEarnings;
        private decimal _decNIEE;
        private decimal _decNIEeRefund;
        private decimal _decNIER;
        private decimal _decNIErRefund;
        private decimal _decNIGrs;
        private decimal _decNITotal;
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        private int _lngFKPay;
        private long _lngWFKPay;
        private long _lngWPKPayNI;
        /// <summary>
        /// String and string are the same type. The mixed spelling has no effect.
        /// </summary>
        private String _strNICode;
        private string _strNIRefundNICode;
        /// <summary>
        /// Backing field for xmlNicBands. The property name differs from the field name, so a
        /// search for one will not find the other.
        /// </summary>
        private string _strxmlNIBands;

        #region Payroll Calculated Properties

        /// <summary>
        /// Holds the Earnings value of the previously calculated amounts
        /// </summary>
        public decimal decBFNIEarnings
        {
            get { return _decBFNIEarnings; }
            set
            {
                _decBFNIEarnings = value;
            }
        }

        /// <summary>
        /// Holds the EE value of the previously calculated amounts
        /// </summary>
        public decimal decBFNIEE
        {
            get { return _decBFNIEE; }
            set
            {
                _decBFNIEE = value;
            }
        }

        /// <summary>
        /// Holds the EE Refund value of the previously calculated amounts
        /// </summary>
        public decimal decBFNIEeRefund
        {
            get { return _decBFNIEeRefund; }
            set
            {
                _decBFNIEeRefund = value;
            }
        }

        /// <summary>
        /// Holds the ER value of the previously calculated amounts
        /// </summary>
        public decimal decBFNIER
        {
            get { return _decBFNIER; }
            set
            {
                _decBFNIER = value;
            }
        }

        /// <summary>
        /// Holds the ER Refund value of the previously calculated amounts
        /// </summary>
        public decimal decBFNIErRefund
        {
            get { return _decBFNIErRefund; }
            set
            {
                _decBFNIErRefund = value;
            }
        }

        /// <summary>
        /// Holds the Gross value of the previously calculated amounts
        /// </summary>
        public decimal decBFNIGrs
        {
            get { return _decBFNIGrs; }
            set
            {
                _decBFNIGrs = value;
            }
        }

        /// <summary>
        /// Holds the Total value of the previously calculated amounts
        /// </summary>
        public decimal decBFNITotal
        {
            get { return _decBFNITotal; }
            set
            {
                _decBFNITotal = value;
            }
        }

        /// <summary>
        /// Holds the Earnings value of the current period calculated amounts
        /// </summary>
        public decimal decNIEarnings
        {
            get { return _decNIEarnings; }
            set
            {
                _decNIEarnings = value;
            }
        }

        /// <summary>
        /// Holds the EE value of the current period calculated amounts
        /// </summary>
        public decimal decNIEE
        {
            get { return _decNIEE; }
            set
            {
                _decNIEE = value;
            }
        }

        /// <summary>
        /// Holds the EE Refund value of the current period calculated amounts
        /// </summary>
        public decimal decNIEeRefund
        {
            get { return _decNIEeRefund; }
            set
            {
                _decNIEeRefund = value;
            }
        }

        /// <summary>
        /// Holds the ER value of the current period calculated amounts
        /// </summary>
        public decimal decNIER
        {
            get { return _decNIER; }
            set
            {
                _decNIER = value;
            }
        }

        /// <summary>
        /// Holds the ER Refund value of the current period calculated amounts
        /// </summary>
        public decimal decNIErRefund
        {
            get { return _decNIErRefund; }
            set
            {
                _decNIErRefund = value;
            }
        }

        /// <summary>
        /// Holds the Gross value of the current period calculated amounts
        /// </summary>
        public decimal decNIGrs
        {
            get { return _decNIGrs; }
            set
            {
                _decNIGrs = value;
            }
        }

        /// <summary>
        /// Holds the Total value of the current period calculated amounts
        /// </summary>
        public decimal decNITotal
        {
            get { return _decNITotal; }
            set
            {
                _decNITotal = value;
            }
        }

        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set
            {
                _lngenmRowState = value;
            }
        }

        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set
            {
                _lngenmRowSyncState = value;
            }
        }

        public int lngFKPay
        {
            get { return _lngFKPay; }
            set
            {
                _lngFKPay = value;
            }
        }

        public long lngWFKPay
        {
            get { return _lngWFKPay; }
            set
            {
                _lngWFKPay = value;
            }
        }

        public long lngWPKPayNI
        {
            get { return _lngWPKPayNI; }
            set
            {
                _lngWPKPayNI = value;
            }
        }

        /// <summary>
        /// Holds the NI Code allocated to Matrix calculation for Multiple Employment employees
        /// </summary>
        public String strNICode
        {
            get { return _strNICode; }
            set 
            {
                _strNICode = value;
            }
        }

        public string strNIRefundNICode
        {
            get { return _strNIRefundNICode; }
            set
            {
                _strNIRefundNICode = value;
            }
        }

        /// <summary>
        /// Holds the calculated NI Bands as an XML string for storage in the payhistory
        /// </summary>
        public string xmlNicBands
        {
            get { return _strxmlNIBands; }
            set
            {
                _strxmlNIBands = value;
            }
        }

        #endregion
    }

    /// <summary>
    /// Serialises as a root element "NIC" in no namespace. IsNullable lets a null instance be
    /// written as an element marked xsi:nil.
    /// </summary>
    [XmlRoot("NIC", Namespace = "", IsNullable = true)]
    public class NICBands
    {
        private List<NICBand> _lsPayPayNicBand;

        /// <summary>
        /// XmlElement on a List writes each item as a repeated "NICBands" element directly under
        /// "NIC", with no wrapping list element. Renaming it breaks the reading of stored XML.
        /// </summary>
        [XmlElement("NICBands")]
        public List<NICBand> lsPayPayNicBand
        {
            get { return _lsPayPayNicBand; }
            set { _lsPayPayNicBand = value; }
        }
    }

    /// <summary>
    /// XmlRoot applies only when NICBand is serialised on its own. Inside NICBands the element name
    /// comes from the list's XmlElement.
    /// </summary>
    [XmlRoot("NICBand")]
    public class NICBand
    {
        /// <summary>
        /// Five earnings bands for the current period and five matching BF bands. The XML element
        /// names, not the property names, are the stored contract.
        /// </summary>
        private decimal _decUP2LELEarn;
        private decimal _decLELToPriTEarn;
        private decimal _decPriTToSecTEarn;
        private decimal _decSecT2UEL;
        private decimal _decAboveUELEarn;
        private decimal _decBFUP2LELEarn;
        private decimal _decBFLELToPriTEarn;
        private decimal _decBFPriTToSecTEarn;
        private decimal _decBFSecT2UEL;
        private decimal _decBFAboveUELEarn;

        [XmlElement("UpToLEL")]
        public decimal decUP2LELEarn
        {
            get { return _decUP2LELEarn; }
            set
            {
                _decUP2LELEarn = value;
            }
        }

        [XmlElement("LELToPT")]
        public decimal decLELToPriTEarn
        {
            get { return _decLELToPriTEarn; }
            set
            {
                _decLELToPriTEarn = value;
            }
        }

        [XmlElement("PTToST")]
        public decimal decPriTToSecTEarn
        {
            get { return _decPriTToSecTEarn; }
            set
            {
                _decPriTToSecTEarn = value;
            }
        }

        [XmlElement("STToUEL")]
        public decimal decSecT2UEL
        {
            get { return _decSecT2UEL; }
            set
            {
                _decSecT2UEL = value;
            }
        }

        [XmlElement("AboveUEL")]
        public decimal decAboveUELEarn
        {
            get { return _decAboveUELEarn; }
            set
            {
                _decAboveUELEarn = value;
            }
        }

        [XmlElement("BFUpToLEL")]
        public decimal decBFUP2LELEarn
        {
            get { return _decBFUP2LELEarn; }
            set
            {
                _decBFUP2LELEarn = value;
            }
        }

        [XmlElement("BFLELToPT")]
        public decimal decBFLELToPriTEarn
        {
            get { return _decBFLELToPriTEarn; }
            set
            {
                _decBFLELToPriTEarn = value;
            }
        }

        /// <summary>
        /// The property name uses "Prit" while its field uses "PriT". Serialisation depends only on
        /// the "BFPTToST" element name, but code that binds by property name must use this exact
        /// spelling.
        /// </summary>
        [XmlElement("BFPTToST")]
        public decimal decBFPritToSecTEarn
        {
            get { return _decBFPriTToSecTEarn; }
            set
            {
                _decBFPriTToSecTEarn = value;
            }
        }

        [XmlElement("BFSTToUEL")]
        public decimal decBFSecT2UEL
        {
            get { return _decBFSecT2UEL; }
            set
            {
                _decBFSecT2UEL = value;
            }
        }

        [XmlElement("BFAboveUEL")]
        public decimal decBFAboveUELEarn
        {
            get { return _decBFAboveUELEarn; }
            set
            {
                _decBFAboveUELEarn = value;
            }
        }
    }
}
