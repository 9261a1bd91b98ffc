/*
 * Holds the parameters of one report request, plus the generated report bytes, as a plain property
 * bag. Each public property reads and writes its own private backing field with no checks, so any
 * value, including zero or null, is stored as given.
 */
namespace QuataFen.Standard
{
    
    public class clsReportRequest
    {
        /// <summary>
        /// No property name here matches a name excluded by
        /// CyteFen.clsConversion.GetExcludePropertyState, so the reflection helpers there would
        /// fill every property that has a same-named column.
        /// </summary>
        private long _lngWPKPortalReport;
        private long _lngWFKCompany;
        private long _lngWFKEmployee;
        /// <summary>
        /// These int fields carry lng names. The table-based readers in clsConversion narrow an
        /// Int64 column onto them with Convert.ToInt32, but PopulateObjectFromDataRow does not, and
        /// PopulateDataRowFromObject skips them for Int64 columns.
        /// </summary>
        private int _lngenmPayFrequency;
        /// <summary>
        /// No check ties the start value to the end value; a start later than the end is stored as
        /// given.
        /// </summary>
        private int _lngStartTaxWM;
        private int _lngEndTaxWM;
        private int _lngenmReportType;
        private int _lngReportID;
        private long _lngWFKDivision;
        private long _lngWFKDepartment;
        private long _lngWFKLocation;
        private byte[] _bytReportData;

        public long lngWPKPortalReport
        {
            get
            {
                return _lngWPKPortalReport;
            }

            set
            {
                _lngWPKPortalReport = value;
            }
        }

        public long lngWFKCompany
        {
            get
            {
                return _lngWFKCompany;
            }

            set
            {
                _lngWFKCompany = value;
            }
        }

        public long lngWFKEmployee
        {
            get
            {
                return _lngWFKEmployee;
            }

            set
            {
                _lngWFKEmployee = value;
            }
        }

        public int lngenmPayFrequency
        {
            get
            {
                return _lngenmPayFrequency;
            }

            set
            {
                _lngenmPayFrequency = value;
            }
        }

        public int lngStartTaxWM
        {
            get
            {
                return _lngStartTaxWM;
            }

            set
            {
                _lngStartTaxWM = value;
            }
        }

        public int lngEndTaxWM
        {
            get
            {
                return _lngEndTaxWM;
            }

            set
            {
                _lngEndTaxWM = value;
            }
        }

        public int lngenmReportType
        {
            get
            {
                return _lngenmReportType;
            }

            set
            {
                _lngenmReportType = value;
            }
        }

        public int lngReportID
        {
            get
            {
                return _lngReportID;
            }

            set
            {
                _lngReportID = value;
            }
        }

        public long lngWFKDivision
        {
            get
            {
                return _lngWFKDivision;
            }

            set
            {
                _lngWFKDivision = value;
            }
        }

        public long lngWFKDepartment
        {
            get
            {
                return _lngWFKDepartment;
            }

            set
            {
                _lngWFKDepartment = value;
            }
        }

        public long lngWFKLocation
        {
            get
            {
                return _lngWFKLocation;
            }

            set
            {
                _lngWFKLocation = value;
            }
        }

        /// <summary>
        /// The getter and setter hand over the same array reference, so later changes a caller
        /// makes to the array show up in this object.
        /// </summary>
        public byte[] bytReportData
        {
            get
            {
                return _bytReportData;
            }

            set
            {
                _bytReportData = value;
            }
        }
    }
}
