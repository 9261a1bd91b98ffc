/*
 * Groups the values that select a report, together with a byte array for the report data, as plain
 * get/set properties with no validation or defaults. The Int64 properties carry the PK and FK
 * values their names refer to, while pay frequency, report type, report ID and the start and end
 * TaxWM values are int. Every field stays at zero, or null for the array, until it is set.
 */
using System;

namespace PortalShared.Messages
{
    public class clsReportRequest
    {
        private Int64 _lngPKPortalReport;
        /// <summary>
        /// Callers see only the W-prefixed property name, while the backing field drops the W; the
        /// other W properties below follow the same pattern.
        /// </summary>
        public Int64 lngWPKPortalReport
        {
            get { return this._lngPKPortalReport; }
            set { this._lngPKPortalReport = value; }
        }

        private Int64 _lngFKCompany;
        public Int64 lngWFKCompany
        {
            get { return this._lngFKCompany; }
            set { this._lngFKCompany = value; }
        }

        private Int64 _lngFKEmployee;
        public Int64 lngWFKEmployee
        {
            get { return this._lngFKEmployee; }
            set { this._lngFKEmployee = value; }
        }

        private int _lngPayFrequency;
        /// <summary>
        /// Declared as int although the name carries the lng prefix, and the value is not checked
        /// against any enum.
        /// </summary>
        public int lngenmPayFrequency
        {
            get { return this._lngPayFrequency; }
            set { this._lngPayFrequency = value; }
        }

        private int _lngStartTaxWM;
        public int lngStartTaxWM
        {
            get { return this._lngStartTaxWM; }
            set { this._lngStartTaxWM = value; }
        }

        private int _lngEndTaxWM;
        public int lngEndTaxWM
        {
            get { return this._lngEndTaxWM; }
            set { this._lngEndTaxWM = value; }
        }

        private int _lngReportType;
        public int lngenmReportType
        {
            get { return this._lngReportType; }
            set { this._lngReportType = value; }
        }

        private int _lngReportID;
        public int lngReportID
        {
            get { return this._lngReportID; }
            set { this._lngReportID = value; }
        }

        private Int64 _lngFKDivision;
        public Int64 lngWFKDivision
        {
            get { return this._lngFKDivision; }
            set { this._lngFKDivision = value; }
        }

        private Int64 _lngFKDepartment;
        public Int64 lngWFKDepartment
        {
            get { return this._lngFKDepartment; }
            set { this._lngFKDepartment = value; }
        }

        private Int64 _lngFKLocation;
        public Int64 lngWFKLocation
        {
            get { return this._lngFKLocation; }
            set { this._lngFKLocation = value; }
        }

        /// <summary>
        /// The getter returns the stored array itself, so changes made through the returned array
        /// also change this object's data.
        /// </summary>
        private byte[] _bytReportData;
        public byte[] bytReportData
        {
            get { return this._bytReportData; }
            set { this._bytReportData = value; }
        }
    }
}
