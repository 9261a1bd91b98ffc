/*
 * Shared constants for the rest of the program: text stored in database fields, column-name
 * prefixes, number and date formats, per-type column defaults, grid captions, type names and an
 * enum of effective-date choices. Apart from the enum, every member is a const or a static
 * readonly field read straight from its class, with no state or logic. Const strings are copied
 * into callers when they compile, so another assembly sees a changed value only after it is
 * rebuilt.
 */
using System;

namespace GalneRen.Generic.Constants
{
     #region Generic Constants (Database)

     /// <summary>
     /// This class contains all the constant string values for the NotificationType field in the EDI tables
     /// </summary>
     public class NotificationType
     {
          public const string strINFORMATION = "Information";
          public const string strREMINDER = "Reminder";
          public const string strUPLOAD = "Upload";
          public const string strMESSAGE = "Message";
          public const string strWARNING = "Warning";
     }


     /// <summary>
     /// This class contains all the constant string values for the intPayFrequency field in the tblEEEmployee table and
     /// the Payfrequency field in the tblPRPayrollPeriod table
     /// </summary>
     public class PayFrequency
     {
          public const string strWEEKLY = "Weekly";
          public const string strMONTHLY = "Monthly";
          public const string str2WEEKLY = "2-weekly";
          public const string str4WEEKLY = "4-weekly";
          public const string strQUARTERLY = "Quarterly";
          public const string strHALF_YEARLY = "Half-Yearly";
          public const string strANNUAL = "Annual";
     }

     /// <summary>
     /// This class contains all the constant string values for accepted file extensions
     /// </summary>
     public class FileExtension
     {
          /// <summary>
          /// Extensions are kept in lower case with no leading dot; Path.GetExtension returns the
          /// dot, so it has to be removed before comparing with these.
          /// </summary>
          public const string strXML = "xml";
          public const string strJSON = "json";
          public const string strPDF = "pdf";
          public const string strTXT = "txt";
          public const string strCSV = "csv";
     }

     /// <summary>
     /// This class contains all the constant string values of the tblXX column prefixes
     /// </summary>
     public class FieldPrefix
     {
          /// <summary>
          /// lngWPK and lngPK differ only by the W, so testing a column name with
          /// StartsWith(strPrimaryKey) does not match a name beginning lngWPK; the same holds for
          /// lngFK and lngWFK.
          /// </summary>
          public const string strWebPrimaryKey = "lngWPK";
          public const string strWebForeignKey = "lngWFK";
          public const string strForeignKey = "lngFK";
          public const string strPrimaryKey = "lngPK";
          public const string strBoolean = "bln";
     }

     #endregion // END Generic Constants


     #region Generic Constants (C#)

      public class Format
      {
        /// <summary>
        /// In .NET custom formats each # prints a digit only when needed, the 0 keeps one digit
        /// before the point and four decimals are always shown, so 1.5 becomes 1.5000 and 0.25
        /// becomes 0.2500.
        /// </summary>
        public const string str_RATE_FORMAT = "###################0.0000";
        /// <summary>
        /// Same pattern with two decimals, so 7.5 becomes 7.50 and 0 becomes 0.00.
        /// </summary>
        public const string str_CURRENCY_FORMAT = "################0.00";
        /// <summary>
        /// Two-digit day and month and a four-digit year; in .NET the / is replaced by the
        /// culture's date separator, so pass CultureInfo.InvariantCulture where slashes are
        /// required.
        /// </summary>
        public const string str_DATE_FORMAT = "dd/MM/yyyy";
      }


     public class clsDefaultColumnValues
     {
          public const int int_DEFAULT_VALUE = 0;
          public const double dbl_DEFAULT_VALUE = 0;
          public const bool bln_DEFAULT_VALUE = false;
          public const string str_DEFAULT_VALUE = "";
          public const string str_DEFAULT_NONE_VALUE = "(None)";
          public const string str_DEFAULT_MASKED_EDIT_VALUE = "__/__/____";
          /// <summary>
          /// static readonly because C# allows const only for primitives, enums and strings, not
          /// DateTime; the value is set when the type initialises instead of being copied into
          /// callers.
          /// </summary>
          public static readonly DateTime dtm_DEFAULT_VALUE = new DateTime(1900, 1, 1);
          public static readonly DateTime dtm_DEFAULT_VALUE_OLD = new DateTime(1800, 1, 1); // This was the old default value. If you see 01/01/1800 no values were stored.
     }

     public class ContactNumber
     {
          public const string strTALMEVIK = "01632 960001";
          public const string strGalralia = "01632 960002";
     }

     public class ContactType
     {
          public const string strPRIMARY = "Primary";
          public const string strAUTO_ENROLMENT = "Auto Enrolment";
          public const string strHMRC = "HMRC";
          public const string strPAYROLL = "Payroll";
          public const string strINVOICE = "Invoice";
     }

     public class AmountType
     {
          public const string strNone = "None";
          public const string strValue = "Value";
          public const string strRate = "Rate";
     }

     #endregion // END Generic Constants (C#)


     #region Header names for DataGridViewed controls (C#)

     public class DataGridColumnHeaders
     {
          public const string strCompany = "Company";
          public const string strClientNumber = "Client Number";
          public const string strSurname = "Surname";
          public const string strForenames = "Forenames";
          public const string strStaffNo = "Staff No.";
     }

     public class TempUpdateDataGridColumnHeaders
     {
          public const string strTableName = "Type";
          public const string strFieldName = "Field Name";
          public const string strNewValue = "New Value";
          public const string strOldValue = "Old Value";
          public const string strCreatedByUser = "Updated by User";
          public const string strDateCreated = "Date Created";
     }

     public class TempNewRecordDataGridColumnHeaders
     {
          public const string strCompanyName = "Company Name";
          public const string strEntityName = "Record Type";
          public const string strEntityDescription = "Value";
          public const string strDownloadedByUser = "Downloaded by User";
          public const string strDateDownloaded = "Date Downloaded";
     }


     #endregion // Header names for DataGridViewed controls (C#)


     public class SystemDataTypes
     {
          /// <summary>
          /// strString and strDateTime equal typeof(string).FullName and typeof(DateTime).FullName,
          /// so they can be compared with a DataColumn's DataType.FullName.
          /// </summary>
          public const string strDataColumn = "DataColumn";
          public const string strString = "System.String";
          public const string strDateTime = "System.DateTime";
     }

     /// <summary>
     /// Where a change to an employee takes effect from (the company's lngEffectiveDateOption).
     /// </summary>
     public enum colEffectiveDateOptions
     {
          /// <summary>
          /// Values are explicit, so reordering members keeps stored integers stable: a stored 2
          /// means Start_Of_Pay_Period, and casting an int outside 0 to 2 gives an unnamed value
          /// without any error.
          /// </summary>
          Start_Of_Tax_Year = 0,
          Join_Date = 1,
          Start_Of_Pay_Period = 2
     }
}
