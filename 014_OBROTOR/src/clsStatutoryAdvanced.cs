/*
 * Holds a stillborn flag and three dates as plain read-write properties, with no checks on the
 * values and no link between them.
 */
using System;

namespace BRASAVEL
{
    public class clsStatutoryAdvanced
    {
        /// <summary>
        /// The fields start at the language defaults, false and DateTime.MinValue, so a property
        /// that was never set reads back as those values rather than failing.
        /// </summary>
        private bool mblnStillBorn;
        private DateTime mdtmActualDate;
        private DateTime mdtmStatutoryStartDate;
        private DateTime mdtmQualifyingWeekDate;

        public bool blnStillBorn
        {
            get
            {
                return mblnStillBorn;
            }
            set
            {
                mblnStillBorn = value;
            }
        }

        public DateTime dtmActualDate
        {
            get
            {
                return mdtmActualDate;
            }
            set
            {
                mdtmActualDate = value;
            }
        }

        public DateTime dtmStatutoryStartDate
        {
            get
            {
                return mdtmStatutoryStartDate;
            }
            set
            {
                mdtmStatutoryStartDate = value;
            }
        }
        public DateTime dtmQualifyingWeekDate
        {
            get
            {
                return mdtmQualifyingWeekDate;
            }
            set
            {
                mdtmQualifyingWeekDate = value;
            }
        }
        
    }
}
