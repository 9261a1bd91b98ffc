/*
 * Holds one report record as plain get/set properties over private fields. There are no checks,
 * conversions or other logic, so every value is stored and returned exactly as given. A caller
 * builds an instance with the empty constructor and then sets the properties one at a time.
 * Nothing in the class ties one property to another, so they can be set in any order.
 */
using System;
using BRASAVEL;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class Report
    {
        /// <summary>
        /// Arrays are reference types, so the getter hands out the same array the setter received.
        /// Changing its bytes through either side changes what the object holds.
        /// </summary>
        private byte[] _bytReport;
        /// <summary>
        /// A DateTime field holds DateTime.MinValue until dtmUploadDate is set.
        /// </summary>
        private DateTime _dtmUploadDate;
        private int _lngEndTaxWM;
        private int _lngenmPayFrequency;
        private int _lngenmReportType;
        private int _lngenmRowState;
        private int _lngReportID;
        private int _lngStartTaxWM;
        private int _lngTaxYear;
        private int _lngWFKCompany;
        private int _lngWFKDepartment;
        private int _lngWFKDivision;
        private int _lngWFKEmployee;
        private int _lngWFKLocation;
        /// <summary>
        /// This is the only long field; every other numeric field is int. A value above
        /// int.MaxValue therefore fits here but would not fit in the others.
        /// </summary>
        private long _lngWPKReport;


        public byte[] bytReport
        {
            get { return _bytReport; }
            set { _bytReport = value; }
        }

        public DateTime dtmUploadDate
        {
            get { return _dtmUploadDate; }
            set { _dtmUploadDate = value; }
        }

        public int lngEndTaxWM
        {
            get { return _lngEndTaxWM; }
            set { _lngEndTaxWM = value; }
        }

        public int lngenmPayFrequency
        {
            get { return _lngenmPayFrequency; }
            set { _lngenmPayFrequency = value; }
        }

        public int lngenmReportType
        {
            get { return _lngenmReportType; }
            set { _lngenmReportType = value; }
        }

        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set { _lngenmRowState = value; }
        }

        public int lngReportID
        {
            get { return _lngReportID; }
            set { _lngReportID = value; }
        }

        public int lngStartTaxWM
        {
            get { return _lngStartTaxWM; }
            set { _lngStartTaxWM = value; }
        }

        public int lngTaxYear
        {
            get { return _lngTaxYear; }
            set { _lngTaxYear = value; }
        }

        public int lngWFKCompany
        {
            get { return _lngWFKCompany; }
            set { _lngWFKCompany = value; }
        }

        public int lngWFKDepartment
        {
            get { return _lngWFKDepartment; }
            set { _lngWFKDepartment = value; }
        }

        public int lngWFKDivision
        {
            get { return _lngWFKDivision; }
            set { _lngWFKDivision = value; }
        }

        public int lngWFKEmployee
        {
            get { return _lngWFKEmployee; }
            set { _lngWFKEmployee = value; }
        }

        public int lngWFKLocation
        {
            get { return _lngWFKLocation; }
            set { _lngWFKLocation = value; }
        }

        public long lngWPKReport
        {
            get { return _lngWPKReport; }
            set { _lngWPKReport = value; }
        }

        /// <summary>
        /// Leaves every field at its default: null for the byte array, 0 for each number and
        /// DateTime.MinValue for the date.
        /// </summary>
        public Report()
        {
        }
    }
}
