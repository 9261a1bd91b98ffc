/*
 * Holds one location record as integer and string properties, each reading and writing its own
 * private field with no checks or conversion. Integers start at 0 and strings at null until
 * assigned.
 */
using System;
namespace OBROTOR.Classes.WebAPI.Standard
{
    public class Location
    {
        /// <summary>
        /// Row state and row sync state are kept as plain Int32 values, not an enum type, so any
        /// integer is accepted on set.
        /// </summary>
        private Int32 lngROWSTATE;
        private Int32 lngROWSYNCSTATE;
        private Int32 lngPKLOCATION;
        private Int32 lngFKCOMPANY;
        private Int32 lngWPKLOCATION;
        /// <summary>
        /// These string fields stay null until set, so code reading the GL code, name or short code
        /// must allow for null.
        /// </summary>
        private String strLOCATIONGLCODE;
        private String strLOCATIONNAME;
        private String strSHORTCODE;

        public int lngenmRowState
        {
            get
            {
                return this.lngROWSTATE;
            }
            set
            {
                this.lngROWSTATE = value;
            }
        }
        public int lngenmRowSyncState
        {
            get
            {
                return this.lngROWSYNCSTATE;
            }
            set
            {
                this.lngROWSYNCSTATE = value;
            }
        }

        /// <summary>
        /// lngPKLocation and lngWPKLocation are stored in separate fields, and setting one never
        /// changes the other, so a caller mapping between them must copy the value itself.
        /// </summary>
        public int lngPKLocation
        {
            get
            {
                return this.lngPKLOCATION;
            }
            set
            {
                this.lngPKLOCATION = value;
            }
        }

        /// <summary>
        /// Exposed as lngWFKCompany but backed by the field lngFKCOMPANY.
        /// </summary>
        public int lngWFKCompany
        {
            get
            {
                return this.lngFKCOMPANY;
            }
            set
            {
                this.lngFKCOMPANY = value;
            }
        }

        public int lngWPKLocation
        {
            get
            {
                return this.lngWPKLOCATION;
            }
            set
            {
                this.lngWPKLOCATION = value;
            }
        }

        public string strLocationGLCode
        {
            get
            {
                return this.strLOCATIONGLCODE;
            }
            set
            {
                this.strLOCATIONGLCODE = value;
            }
        }
        public string strLocationName
        {
            get
            {
                return this.strLOCATIONNAME;
            }
            set
            {
                this.strLOCATIONNAME = value;
            }
        }
        public string strShortCode
        {
            get
            {
                return this.strSHORTCODE;
            }
            set
            {
                this.strSHORTCODE = value;
            }
        }
    }
}
