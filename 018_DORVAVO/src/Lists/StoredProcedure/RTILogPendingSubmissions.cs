/*
 * Holds one RTI log record as a set of private fields, each exposed unchanged through a public
 * get/set property, with no validation or logic beyond storage. The parameterless constructor
 * gives every field a known starting value. Integer keys and periods become 0, text becomes an
 * empty string and money amounts become 0.0. The flag becomes false, and every date takes a shared
 * old-default constant. A new instance can therefore be filled one property at a time from query
 * results, or left partly set, without any member holding null.
 */
using System;
using System.Data.SqlClient;
using GalneRen.Generic.Constants;

namespace DORVAVO.Lists.StoredProcedure
{
	public class RTILogPendingSubmissions
	{
		#region property declarations --------------------------------------------
		/// <summary>
		/// Integer keys start at 0 from the constructor. No setter checks that a value refers to an
		/// existing row, so any int, including 0 or a negative number, is stored as given.
		/// </summary>
		int _PKiRTILog;
		int _FKiCompany;
		int _FKiDivision;
		int _FKiDepartment;
		int _FKiLocation;
		int _FKiEmployee;
		/// <summary>
		/// Text fields start as empty strings, not null. A setter still stores null if it is passed
		/// one, so the empty-string guarantee holds only until a caller assigns null.
		/// </summary>
		string _sRTIMessageType;
		/// <summary>
		/// These timestamps and the inactivity range below start at
		/// clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD rather than DateTime's own default,
		/// MinValue. A date that still equals that constant may never have been assigned, but a
		/// caller could also set it to that value explicitly.
		/// </summary>
		DateTime _dDateCreated;
		DateTime _dDateSubmitted;
		DateTime _dDateResponseReceived;
		/// <summary>
		/// Start and end period are plain ints with no ordering enforced, so the setters accept an
		/// end period lower than the start period.
		/// </summary>
		int _iStartPeriod;
		int _iEndPeriod;
		string _sStatus;
		string _sErrorMessage;
		string _sRTICorrelationID;
		/// <summary>
		/// Backs the lngFKLUPayFrequency property, so reads and writes through that property name
		/// land in this field.
		/// </summary>
		int _FKiPayPeriod;
		string _strPKsOfCompaniesWithSameTaxRef;
		/// <summary>
		/// Monetary figures are held as double, so totals built from them can carry binary rounding
		/// error. Every one of them starts at 0.0.
		/// </summary>
		double _dFPSYTDTax;
		double _dFPSYTDStudentLoan;
		double _dFPSYTDErNI;
		double _dFPSYTDEeNI;
		double _dFPSYTDLiability;
		double _dFPSTPTax;
		double _dFPSTPStudentLoan;
		double _dFPSTPErNI;
		double _dFPSTPEeNI;
		double _dFPSTPLiability;
		double _dEPSCISDedn;
		double _dEPSNICHol;
		double _dEPSTotalRecovery;
		double _dEPSTotalCompensation;
		DateTime _dInactivityFromDate;
		DateTime _dInactivityToDate;
		bool _bDeclarationsSubmitted;
		#endregion ---------------------------------------------------------------

		public int lngPKRTILog
		{
			get{return _PKiRTILog;}
			set{_PKiRTILog=value;}
		}

		public int lngFKCompany
		{
			get{return _FKiCompany;}
			set{_FKiCompany=value;}
		}

		public int lngFKDivision
		{
			get{return _FKiDivision;}
			set{_FKiDivision=value;}
		}

		public int lngFKDepartment
		{
			get{return _FKiDepartment;}
			set{_FKiDepartment=value;}
		}

		public int lngFKLocation
		{
			get{return _FKiLocation;}
			set{_FKiLocation=value;}
		}

		public int lngFKEmployee
		{
			get{return _FKiEmployee;}
			set{_FKiEmployee=value;}
		}

		public string strRTIMessageType
		{
			get{return _sRTIMessageType;}
			set{_sRTIMessageType=value;}
		}

		public DateTime dtmDateCreated
		{
			get{return _dDateCreated;}
			set{_dDateCreated=value;}
		}

		public DateTime dtmDateSubmitted
		{
			get{return _dDateSubmitted;}
			set{_dDateSubmitted=value;}
		}

		public DateTime dtmDateResponseReceived
		{
			get{return _dDateResponseReceived;}
			set{_dDateResponseReceived=value;}
		}

		public int lngStartPeriod
		{
			get{return _iStartPeriod;}
			set{_iStartPeriod=value;}
		}

		public int lngEndPeriod
		{
			get{return _iEndPeriod;}
			set{_iEndPeriod=value;}
		}

		public string strStatus
		{
			get{return _sStatus;}
			set{_sStatus=value;}
		}

		public string strErrorMessage
		{
			get{return _sErrorMessage;}
			set{_sErrorMessage=value;}
		}

		public string strRTICorrelationID
		{
			get{return _sRTICorrelationID;}
			set{_sRTICorrelationID=value;}
		}

		/// <summary>
		/// Reads and writes _FKiPayPeriod. No other member of the class touches that field.
		/// </summary>
		public int lngFKLUPayFrequency
		{
			get{return _FKiPayPeriod;}
			set{_FKiPayPeriod=value;}
		}

		public string strPKsOfCompaniesWithSameTaxRef
		{
			get{return _strPKsOfCompaniesWithSameTaxRef;}
			set{_strPKsOfCompaniesWithSameTaxRef=value;}
		}

		public double dblFPSYTDTax
		{
			get{return _dFPSYTDTax;}
			set{_dFPSYTDTax=value;}
		}

		public double dblFPSYTDStudentLoan
		{
			get{return _dFPSYTDStudentLoan;}
			set{_dFPSYTDStudentLoan=value;}
		}

		public double dblFPSYTDErNI
		{
			get{return _dFPSYTDErNI;}
			set{_dFPSYTDErNI=value;}
		}

		public double dblFPSYTDEeNI
		{
			get{return _dFPSYTDEeNI;}
			set{_dFPSYTDEeNI=value;}
		}

		public double dblFPSYTDLiability
		{
			get{return _dFPSYTDLiability;}
			set{_dFPSYTDLiability=value;}
		}

		public double dblFPSTPTax
		{
			get{return _dFPSTPTax;}
			set{_dFPSTPTax=value;}
		}

		public double dblFPSTPStudentLoan
		{
			get{return _dFPSTPStudentLoan;}
			set{_dFPSTPStudentLoan=value;}
		}

		public double dblFPSTPErNI
		{
			get{return _dFPSTPErNI;}
			set{_dFPSTPErNI=value;}
		}

		public double dblFPSTPEeNI
		{
			get{return _dFPSTPEeNI;}
			set{_dFPSTPEeNI=value;}
		}

		public double dblFPSTPLiability
		{
			get{return _dFPSTPLiability;}
			set{_dFPSTPLiability=value;}
		}

		public double dblEPSCISDedn
		{
			get{return _dEPSCISDedn;}
			set{_dEPSCISDedn=value;}
		}

		public double dblEPSNICHol
		{
			get{return _dEPSNICHol;}
			set{_dEPSNICHol=value;}
		}

		public double dblEPSTotalRecovery
		{
			get{return _dEPSTotalRecovery;}
			set{_dEPSTotalRecovery=value;}
		}

		public double dblEPSTotalCompensation
		{
			get{return _dEPSTotalCompensation;}
			set{_dEPSTotalCompensation=value;}
		}

		public DateTime dtmInactivityFromDate
		{
			get{return _dInactivityFromDate;}
			set{_dInactivityFromDate=value;}
		}

		public DateTime dtmInactivityToDate
		{
			get{return _dInactivityToDate;}
			set{_dInactivityToDate=value;}
		}

		public bool blnDeclarationsSubmitted
		{
			get{return _bDeclarationsSubmitted;}
			set{_bDeclarationsSubmitted=value;}
		}

		#region constructors
		/// <summary>
		/// Sets every field explicitly, even where the value matches the C# default, as it does for
		/// the ints, doubles and bool. Strings get empty text instead of the default null, so a
		/// freshly built instance can be read without null checks.
		/// </summary>
		public RTILogPendingSubmissions()
		{
			_PKiRTILog = 0;
			_FKiCompany = 0;
			_FKiDivision = 0;
			_FKiDepartment = 0;
			_FKiLocation = 0;
			_FKiEmployee = 0;
			_sRTIMessageType = "";
			_dDateCreated = clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
			_dDateSubmitted = clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
			_dDateResponseReceived = clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
			_iStartPeriod = 0;
			_iEndPeriod = 0;
			_sStatus = "";
			_sErrorMessage = "";
			_sRTICorrelationID = "";
			_FKiPayPeriod = 0;
			_strPKsOfCompaniesWithSameTaxRef = "";
			_dFPSYTDTax = 0.0;
			_dFPSYTDStudentLoan = 0.0;
			_dFPSYTDErNI = 0.0;
			_dFPSYTDEeNI = 0.0;
			_dFPSYTDLiability = 0.0;
			_dFPSTPTax = 0.0;
			_dFPSTPStudentLoan = 0.0;
			_dFPSTPErNI = 0.0;
			_dFPSTPEeNI = 0.0;
			_dFPSTPLiability = 0.0;
			_dEPSCISDedn = 0.0;
			_dEPSNICHol = 0.0;
			_dEPSTotalRecovery = 0.0;
			_dEPSTotalCompensation = 0.0;
			_dInactivityFromDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
			_dInactivityToDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
			_bDeclarationsSubmitted = false;
		}
		#endregion constructors
	}
}
