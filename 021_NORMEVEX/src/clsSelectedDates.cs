using System;
using System.Drawing;
using GalneRen.Payroll.Enums;

namespace NORMEVEX
{
    /// <summary>
    /// One date drawn on a clsCalendar: its colour, whether it is the selection or a white square,
    /// the absence (type and key) it belongs to, and its box position, which the calendar first
    /// sets as a row and column and then turns into pixels.
    /// </summary>
    public class clsSelectedDates
    {
        public DateTime dtmDate;
        public Color colDateColor;
        public bool blnSelected;
        public bool blnWhiteSquare;
        public AbsenceType lngenmAbsenceType;
        public int lngPK;
        public Point Position;

        public clsSelectedDates()
        {
        }

        public clsSelectedDates(DateTime vdtmDate, Color vcolDateColor, bool vblnSelected, bool vblnWhiteSquare)
        {
            dtmDate = vdtmDate;
            colDateColor = vcolDateColor;
            blnSelected = vblnSelected;
            blnWhiteSquare = vblnWhiteSquare;
        }

        public clsSelectedDates(DateTime vdtmDate, Color vcolDateColor, bool vblnSelected, bool vblnWhiteSquare, AbsenceType venmAbsenceType, int vlngPK)
            : this(vdtmDate, vcolDateColor, vblnSelected, vblnWhiteSquare)
        {
            lngenmAbsenceType = venmAbsenceType;
            lngPK = vlngPK;
        }
    }
}
