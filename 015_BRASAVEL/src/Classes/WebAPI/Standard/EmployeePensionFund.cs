/*
 * Holds one employee pension fund record as a plain mutable object. Each private field sits behind
 * a public property whose getter returns it and whose setter stores the given value unchanged. No
 * property checks, converts or derives anything, and no field depends on another, so values can be
 * set in any order and no value is rejected. Newtonsoft.Json is imported, and since the properties
 * carry no attributes, Json.NET would map each public property to a JSON key of exactly the same
 * name.
 */
using Newtonsoft.Json;
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class EmployeePensionFund
    {

        /// <summary>
        /// All the Boolean flags start false, so an instance that was never filled in reads as
        /// having every option switched off.
        /// </summary>
        private Boolean _blnAEPension;
        private Boolean _blnDBTransitionalPeriod;
        private Boolean _blnEeAVCPercentage;
        private Boolean _blnEmployeePercentage;
        private Boolean _blnEmployerPaysEeNiRebate;
        private Boolean _blnEmployerPercentage;
        private Boolean _blnLimits;
        private Boolean _blnMainPension;
        private Boolean _blnOptedOut;
        private Boolean _blnSalaryExchange;
        /// <summary>
        /// The Decimal amounts start at zero and have no range check, so a negative or very large
        /// value set here is returned exactly as given.
        /// </summary>
        private Decimal _decEEPerAVCValue;
        private Decimal _decEePercent;
        private Decimal _decEmpAVCValue;
        private Decimal _decErNICReinvestment;
        private Decimal _decErPercent;
        private Decimal _decMPEE;
        private Decimal _decMPER;
        /// <summary>
        /// Left unassigned, this holds DateTime.MinValue rather than null because DateTime is a
        /// value type; code reading dtmPensionEndDate has to treat that value as "not set" if it
        /// needs the distinction.
        /// </summary>
        private DateTime _dtmPensionEndDate;
        /// <summary>
        /// The Int32 fields start at zero, and their setters accept any Int32, including negative
        /// values.
        /// </summary>
        private Int32 _lngenmRowState;
        private Int32 _lngenmRowSyncState;
        private Int32 _lngFKEmployee;
        private Int32 _lngOptIn;
        private Int32 _lngPenNo;
        private Int32 _lngPKEmployeePensionFund;
        private Int32 _lngWFKAEGroup;
        private Int32 _lngWFKEmployee;
        private Int32 _lngWFKPaymentSource;
        private Int32 _lngWFKPensionFund;
        private Int32 _lngWPKEmployeePensionFund;
        /// <summary>
        /// This is the only reference-typed field, so strEmployeeSchemeRef comes back null when
        /// never assigned; code calling string methods on it must check for null first.
        /// </summary>
        private String _strEmployeeSchemeRef;
        
      /// <summary>
      /// Like every property below, this passes straight through to its backing field. With
      /// Json.NET the JSON key is the property name, so renaming blnAEPension or any sibling
      /// changes the serialized shape.
      /// </summary>
      public Boolean blnAEPension
        {
            get { return _blnAEPension; }
            set { _blnAEPension = value; }
        }
      public Boolean blnDBTransitionalPeriod
      {
          get { return _blnDBTransitionalPeriod; }
          set { _blnDBTransitionalPeriod = value; }
      }
      public Boolean blnEeAVCPercentage
      {
          get { return _blnEeAVCPercentage; }
          set { _blnEeAVCPercentage = value; }
      }
      public Boolean blnEmployeePercentage
      {
          get { return _blnEmployeePercentage; }
          set { _blnEmployeePercentage = value; }
      }
      public Boolean blnEmployerPaysEeNiRebate
      {
          get { return _blnEmployerPaysEeNiRebate; }
          set { _blnEmployerPaysEeNiRebate = value; }
      }
      public Boolean blnEmployerPercentage
      {
          get { return _blnEmployerPercentage; }
          set { _blnEmployerPercentage = value; }
      }
      public Boolean blnLimits
      {
          get { return _blnLimits; }
          set { _blnLimits = value; }
      }
      public Boolean blnMainPension
      {
          get { return _blnMainPension; }
          set { _blnMainPension = value; }
      }
      public Boolean blnOptedOut
      {
          get { return _blnOptedOut; }
          set { _blnOptedOut = value; }
      }
      public Boolean blnSalaryExchange
      {
          get { return _blnSalaryExchange; }
          set { _blnSalaryExchange = value; }
      }
      public Decimal decEEPerAVCValue
      {
          get { return _decEEPerAVCValue; }
          set { _decEEPerAVCValue = value; }
      }
      public Decimal decEePercent
      {
          get { return _decEePercent; }
          set { _decEePercent = value; }
      }
      public Decimal decEmpAVCValue
      {
          get { return _decEmpAVCValue; }
          set { _decEmpAVCValue = value; }
      }
      public Decimal decErNICReinvestment
      {
          get { return _decErNICReinvestment; }
          set { _decErNICReinvestment = value; }
      }
      public Decimal decErPercent
      {
          get { return _decErPercent; }
          set { _decErPercent = value; }
      }
      public Decimal decMPEE
      {
          get { return _decMPEE; }
          set { _decMPEE = value; }
      }
      public Decimal decMPER
      {
          get { return _decMPER; }
          set { _decMPER = value; }
      }
      /// <summary>
      /// With default Json.NET settings, an unset end date is still written out as
      /// DateTime.MinValue rather than left out.
      /// </summary>
      public DateTime dtmPensionEndDate
      {
          get { return _dtmPensionEndDate; }
          set { _dtmPensionEndDate = value; }
      }
      public Int32 lngenmRowState
      {
          get { return _lngenmRowState; }
          set { _lngenmRowState = value; }
      }
      public Int32 lngenmRowSyncState
      {
          get { return _lngenmRowSyncState; }
          set { _lngenmRowSyncState = value; }
      }
      public Int32 lngFKEmployee
      {
          get { return _lngFKEmployee; }
          set { _lngFKEmployee = value; }
      }
      public Int32 lngOptIn
      {
          get { return _lngOptIn; }
          set { _lngOptIn = value; }
      }
      public Int32 lngPenNo
      {
          get { return _lngPenNo; }
          set { _lngPenNo = value; }
      }
      public Int32 lngPKEmployeePensionFund
      {
          get { return _lngPKEmployeePensionFund; }
          set { _lngPKEmployeePensionFund = value; }
      }
      public Int32 lngWFKAEGroup
      {
          get { return _lngWFKAEGroup; }
          set { _lngWFKAEGroup = value; }
      }
      public Int32 lngWFKEmployee
      {
          get { return _lngWFKEmployee; }
          set { _lngWFKEmployee = value; }
      }
      public Int32 lngWFKPaymentSource
      {
          get { return _lngWFKPaymentSource; }
          set { _lngWFKPaymentSource = value; }
      }
      public Int32 lngWFKPensionFund
      {
          get { return _lngWFKPensionFund; }
          set { _lngWFKPensionFund = value; }
      }
      public Int32 lngWPKEmployeePensionFund
      {
          get { return _lngWPKEmployeePensionFund; }
          set { _lngWPKEmployeePensionFund = value; }
      }
      /// <summary>
      /// On deserialization, Json.NET leaves a property untouched when its key is absent, so a
      /// missing strEmployeeSchemeRef stays null and missing numbers stay zero.
      /// </summary>
      public String strEmployeeSchemeRef
      {
          get { return _strEmployeeSchemeRef; }
          set { _strEmployeeSchemeRef = value; }
      }

    }
}
