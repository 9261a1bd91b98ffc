/*
 * Holds one employee pension fund record as a plain data object. Each private field below is read
 * and written only through a matching public property, which returns or stores the value
 * unchanged. No member checks ranges, relates one field to another or converts values, so whatever
 * a caller or serializer assigns is exactly what later reads return. The parameterless constructor
 * sets nothing, so every field keeps its language default until a property is assigned, and
 * reflection-based builders such as XmlSerializer get the public no-argument constructor they
 * require.
 */
using System;
using DraleRix.Enums;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class EmployeePensionFund
    {
        #region // Private Variables

        /// <summary>
        /// Flags start as false, so a flag that was never set reads the same as one set to false on
        /// purpose, and callers cannot tell the two cases apart through this class.
        /// </summary>
        private bool _blnAEPension;
        private bool _blnDBTransitionalPeriod;
        private bool _blnEeAVCPercentage;
        private bool _blnEmployeePercentage;
        private bool _blnEmployerPaysEeNiRebate;
        private bool _blnEmployerPercentage;
        private bool _blnLimits;
        private bool _blnMainPension;
        private bool _blnOptedOut;
        private bool _blnSalaryExchange;
        /// <summary>
        /// Amounts and percentages are decimal, so a value such as 5.5 is held exactly, with no
        /// binary rounding. They start at 0, and no setter rejects negative values or values above
        /// 100.
        /// </summary>
        private decimal _decEEPerAVCValue;
        private decimal _decEePercent;
        private decimal _decEmpAVCValue;
        private decimal _decErNICReinvestment;
        private decimal _decErPercent;
        private decimal _decMPEE;
        private decimal _decMPER;
        /// <summary>
        /// A DateTime cannot be null, so until it is assigned this holds DateTime.MinValue. Code
        /// that reads it must treat that value, not null, as the no-date case.
        /// </summary>
        private DateTime _dtmPensionEndDate;
        /// <summary>
        /// Every int field, including those used as keys, starts at 0, and no setter rejects 0 or
        /// negative numbers.
        /// </summary>
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        private int _lngFKEmployee;
        private int _lngOptIn;
        private int _lngPenNo;
        private int _lngPKEmployeePensionFund;
        private int _lngWFKAEGroup;
        private int _lngWFKEmployee;
        private int _lngWFKPaymentSource;
        private int _lngWFKPensionFund;
        private int _lngWPKEmployeePensionFund;
        /// <summary>
        /// This is the only reference-type field. It stays null, not empty, until assigned, and the
        /// setter stores null, empty or untrimmed text exactly as given.
        /// </summary>
        private string _strEmployeeSchemeRef;

        #endregion

        #region // Properties

        /// <summary>
        /// Every property below has the same shape: the getter returns its backing field and the
        /// setter overwrites it with no side effects, so a read straight after a write gives back
        /// the written value.
        /// </summary>
        public bool blnAEPension
        {
            get { return _blnAEPension; }
            set { _blnAEPension = value; }
        }

        public bool blnDBTransitionalPeriod
        {
            get { return _blnDBTransitionalPeriod; }
            set { _blnDBTransitionalPeriod = value; }
        }

        public bool blnEeAVCPercentage
        {
            get { return _blnEeAVCPercentage; }
            set { _blnEeAVCPercentage = value; }
        }

        public bool blnEmployeePercentage
        {
            get { return _blnEmployeePercentage; }
            set { _blnEmployeePercentage = value; }
        }

        public bool blnEmployerPaysEeNiRebate
        {
            get { return _blnEmployerPaysEeNiRebate; }
            set { _blnEmployerPaysEeNiRebate = value; }
        }

        public bool blnEmployerPercentage
        {
            get { return _blnEmployerPercentage; }
            set { _blnEmployerPercentage = value; }
        }

        public bool blnLimits
        {
            get { return _blnLimits; }
            set { _blnLimits = value; }
        }

        public bool blnMainPension
        {
            get { return _blnMainPension; }
            set { _blnMainPension = value; }
        }

        public bool blnOptedOut
        {
            get { return _blnOptedOut; }
            set { _blnOptedOut = value; }
        }

        public bool blnSalaryExchange
        {
            get { return _blnSalaryExchange; }
            set { _blnSalaryExchange = value; }
        }
        
        public decimal decEEPerAVCValue
        {
            get { return _decEEPerAVCValue; }
            set { _decEEPerAVCValue = value; }
        }

        public decimal decEePercent
        {
            get { return _decEePercent; }
            set { _decEePercent = value; }
        }

        public decimal decEmpAVCValue
        {
            get { return _decEmpAVCValue; }
            set { _decEmpAVCValue = value; }
        }

        public decimal decErNICReinvestment
        {
            get { return _decErNICReinvestment; }
            set { _decErNICReinvestment = value; }
        }

        public decimal decErPercent
        {
            get { return _decErPercent; }
            set { _decErPercent = value; }
        }

        public decimal decMPEE
        {
            get { return _decMPEE; }
            set { _decMPEE = value; }
        }

        public decimal decMPER
        {
            get { return _decMPER; }
            set { _decMPER = value; }
        }

        public DateTime dtmPensionEndDate
        {
            get { return _dtmPensionEndDate; }
            set { _dtmPensionEndDate = value; }
        }
        
        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set { _lngenmRowState = value; }
        }

        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set { _lngenmRowSyncState = value; }
        }

        public int lngFKEmployee
        {
            get { return _lngFKEmployee; }
            set { _lngFKEmployee = value; }
        }

        public int lngOptIn
        {
            get { return _lngOptIn; }
            set { _lngOptIn = value; }
        }

        public int lngPenNo
        {
            get { return _lngPenNo; }
            set { _lngPenNo = value; }
        }

        public int lngPKEmployeePensionFund
        {
            get { return _lngPKEmployeePensionFund; }
            set { _lngPKEmployeePensionFund = value; }
        }

        public int lngWFKAEGroup
        {
            get { return _lngWFKAEGroup; }
            set { _lngWFKAEGroup = value; }
        }

        public int lngWFKEmployee
        {
            get { return _lngWFKEmployee; }
            set { _lngWFKEmployee = value; }
        }

        public int lngWFKPaymentSource
        {
            get { return _lngWFKPaymentSource; }
            set { _lngWFKPaymentSource = value; }
        }

        public int lngWFKPensionFund
        {
            get { return _lngWFKPensionFund; }
            set { _lngWFKPensionFund = value; }
        }

        public int lngWPKEmployeePensionFund
        {
            get { return _lngWPKEmployeePensionFund; }
            set { _lngWPKEmployeePensionFund = value; }
        }

        public string strEmployeeSchemeRef
        {
            get { return _strEmployeeSchemeRef; }
            set { _strEmployeeSchemeRef = value; }
        }

        #endregion

        /// <summary>
        /// Assigns nothing, so each field keeps the default noted at its declaration.
        /// </summary>
        public EmployeePensionFund()
        { }
    }

}
