/*
 * Shows a Windows Forms month calendar and paints coloured day markers and month banners over the
 * native control. It serves two uses: marking an employee's absences, holidays and paternity pay
 * across a year, and offering re-enrolment dates that line up with the pay reference periods of
 * every pay frequency the company uses. Every marker lives in the single list lstSelectedDates,
 * which the loaders, the mouse handlers and the merge and modification queries all read or change.
 * On each paint, SetPosition turns each entry's date into a grid cell, SetXYCoordinates turns that
 * cell into pixels, and DrawDateBox fills it. The pixel sizes come from hit-testing the control
 * once in the constructor. The seven per-frequency lists are filled one frequency at a time, and
 * each keeps only the dates also found in the list before it, so the deepest non-empty list holds
 * the dates all processed frequencies share.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;


using GalneRen.Payroll;
using GalneRen.Payroll.Enums;
using GalneRen.Payroll.Calendar.Enums;


using GalneRen.Generic;
using GalneRen.Generic.Constants;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using DayOfWeek = System.DayOfWeek;
using clsDefaultColumnValues = DORVAVO.clsDefaultColumnValues;

using DORVAVO.Datasets.Standard;

using DORVAVO;

using BRASAVEL;

namespace NORMEVEX
{
    /// <summary>
    /// Inherits MonthCalendar, so the native grid handles navigation and selection. The overrides
    /// below paint a custom layer on top and react to clicks according to the calendar type fixed
    /// in the constructor.
    /// </summary>
    public class clsCalendar : MonthCalendar
    {
        /// <summary>
        /// vdblNewFontSize drives both the font and the scaling of the measured boxes;
        /// venmCalendarType picks the grid layout and the click behaviour through SetDefaults.
        /// </summary>
        public clsCalendar(float vdblNewFontSize, CalendarType venmCalendarType)
        {
            try
            {
                // The seven frequency lists are created first because PopulateListWithPRPEndDate,
                // GetListOfDates and GetEmptyListAndPreviousList read their Count directly.
                InitializeLists();

                // The multiplier has to be set before the two box measurements, which multiply
                // their hit-tested sizes by it; a font size of 16.5 gives a factor of 2.
                SetFontSizeMultiplier(vdblNewFontSize);
                // Both measurements hit-test the control before SetDefaults changes the font and
                // CalendarDimensions, so they read the layout the control has at this moment and
                // then scale it.
                SetDayBoxSize();
                SetMonthBoxSize();

                // SetDefaults stores enmCalendarType, which every later calendar-type check reads.
                // Because it runs last, the grid it configures does not affect the measured boxes.
                SetDefaults(venmCalendarType, vdblNewFontSize);
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Only its Size is set, in SetDayBoxSize. Drawing takes the top-left corner from each
        /// entry's Position and the width and height from here.
        /// </summary>
        private Rectangle rectDayBox;

        /// <summary>
        /// Only its Size is set, in SetMonthBoxSize. DrawMonthBox and DrawMonthLabel use it for the
        /// banner and label dimensions, and its Width also sets the column step in DrawMonthBoxes.
        /// </summary>
        private Rectangle rectMonthBox;

        /// <summary>
        /// The calendar type read by the click, mouse-up, layout and row-adjustment logic; it is
        /// set only in SetDefaults and is separate from the public lngenmCalendarType property.
        /// </summary>
        private CalendarType enmCalendarType;

        /// <summary>
        /// Public calendar type with its own backing field _lngenmCalendarType; nothing in this
        /// class sets it from the constructor argument or reads it in the behaviour checks.
        /// </summary>
        public CalendarType lngenmCalendarType
        {
            set { _lngenmCalendarType = value; }
            get { return _lngenmCalendarType; }
        }

        /// <summary>
        /// house all dates in  a list
        /// </summary>
        public List<System.DateTime> lstDatesWithOnePayFrequency
        {
            set { _lstDatesWithOnePayFrequency = value; }
            get { return _lstDatesWithOnePayFrequency; }
        }

        /// <summary>
        /// Levels two to seven follow the same pattern as level one: each is a plain wrapper over a
        /// backing list created in InitializeLists.
        /// </summary>
        public List<System.DateTime> lstDatesWithTwoPayFrequency
        {
            set { _lstDatesWithTwoPayFrequency = value; }
            get { return _lstDatesWithTwoPayFrequency; }
        }

        public List<System.DateTime> lstDatesWithThreePayFrequency
        {
            set { _lstDatesWithThreePayFrequency = value; }
            get { return _lstDatesWithThreePayFrequency; }
        }

        public List<System.DateTime> lstDatesWithFourPayFrequency
        {
            set { _lstDatesWithFourPayFrequency = value; }
            get { return _lstDatesWithFourPayFrequency; }
        }

        public List<System.DateTime> lstDatesWithFivePayFrequency
        {
            set { _lstDatesWithFivePayFrequency = value; }
            get { return _lstDatesWithFivePayFrequency; }
        }

        public List<System.DateTime> lstDatesWithSixPayFrequency
        {
            set { _lstDatesWithSixPayFrequency = value; }
            get { return _lstDatesWithSixPayFrequency; }
        }

        public List<System.DateTime> lstDatesWithSevenPayFrequency
        {
            set { _lstDatesWithSevenPayFrequency = value; }
            get { return _lstDatesWithSevenPayFrequency; }
        }

        /// <summary>
        /// PopulateListWithPRPDates points this at the deepest non-empty frequency list by
        /// reference assignment, so afterwards it is the same List object as that level, not a
        /// copy. IsDateInMatchingList searches it.
        /// </summary>
        public List<DateTime> lstMatchingDates = new List<DateTime>();

        /// <summary>
        /// Fill and border colour for the month banners painted by DrawMonthBox.
        /// </summary>
        public Color colMonthBox = Color.FromArgb(132, 45, 145);

        /// <summary>
        /// Colour of circled entries: the single date chosen on a three-year re-enrolment calendar
        /// and the re-enrolment date passed to PopulateListWithPRPDates.
        /// </summary>
        public Color colSelected = System.Drawing.ColorTranslator.FromHtml("#842D91");
        /// <summary>
        /// Marks the pending absence selection made with the mouse. ClearHighlightedSelection,
        /// UpdateHighlightedSelectionToCurrentAbsence and the modification queries recognise those
        /// entries by comparing against this exact value, so entries added before this field
        /// changes no longer match it.
        /// </summary>
        public Color colHighlight = System.Drawing.ColorTranslator.FromHtml("#a1bdbf");


        /// <summary>
        /// The one list of every marker on the calendar; SelectedDates returns this same list.
        /// Entries are drawn in list order, so a later entry for a date paints over an earlier one.
        /// </summary>
        public List<clsSelectedDates> lstSelectedDates = new List<clsSelectedDates>();

        public List<clsSelectedDates> SelectedDates
        {
            get { return lstSelectedDates; }
            set { lstSelectedDates = value; }
        }

        public System.Drawing.Point Position = new System.Drawing.Point(0, 0);
        /// <summary>
        /// Starts at 0 and is advanced in place by the hit-test scan in SetDayBoxSize until it
        /// reaches the first day row.
        /// </summary>
        private int intDayTop = 0;
        /// <summary>
        /// Advanced in place by the scan in SetMonthBoxSize until it reaches the first title or
        /// leading-day row.
        /// </summary>
        private int intMonthTop = 0;
        /// <summary>
        /// Ratio of the requested font size to 8.25, applied to the measured day and month box
        /// sizes.
        /// </summary>
        private double dblFontSizeMultiplier = 1;

        private CalendarType  _lngenmCalendarType;

        /// <summary>
        /// First month shown in the six-month layout. DrawMonthBoxes titles the banners from it and
        /// Get6MonthAdjustment places dates relative to it; the twelve-month layout sets it to 1.
        /// </summary>
        public int intStartMonth
        { get; set; }

        /// <summary>
        /// Added to the month offset in Get6MonthAdjustment to shift which month lands in the first
        /// slot; see the worked example there.
        /// </summary>
        public int intStartMonthAdjustment
        { get; set; }

        /// <summary>
        /// Number of month banners. SetDefaults sets it to 12 or 6; any other value, including this
        /// default of 1, makes DrawMonthBoxes draw no banners and GetMonthAdjustment leave the
        /// month offsets unchanged.
        /// </summary>
        private int intNumberOfMonths = 1;

        /// <summary>
        /// Pixel gap added between month columns, both for banner positions and for day-marker
        /// offsets.
        /// </summary>
        private int intMonthAdjustmentColumn = 9;

        /// <summary>
        /// Pixel step between month rows: the second row sits at this value and the third at twice
        /// it.
        /// </summary>
        private int intMonthAdjustmentRow = 187;

        /// <summary>
        /// Backing lists for the seven frequency levels. Level n holds the reference dates shared
        /// by the first n pay frequencies processed, and PopulateListWithPRPEndDate builds one
        /// level per frequency.
        /// </summary>
        private List<DateTime> _lstDatesWithOnePayFrequency;

        private List<DateTime> _lstDatesWithTwoPayFrequency;

        private List<DateTime> _lstDatesWithThreePayFrequency;

        private List<DateTime> _lstDatesWithFourPayFrequency;

        private List<DateTime> _lstDatesWithFivePayFrequency;

        private List<DateTime> _lstDatesWithSixPayFrequency;

        private List<DateTime> _lstDatesWithSevenPayFrequency;

        /// <summary>
        /// False until the first DrawMonthBoxes run completes. While it is false, DrawMonthBox
        /// recreates the overlay labels, so the labels are built on the first paint.
        /// </summary>
        public bool blnPopulated = false;

        /// <summary>
        /// When true, ValidDate accepts any date, so every generated reference date gets a marker
        /// regardless of the dtmStartDate to dtmEndDate window.
        /// </summary>
        public bool blnPopulateAllDates = false;

        /// <summary>
        /// Absence type given to entries created by a mouse selection; GetMergedAbsenceValues also
        /// uses it to find neighbouring absences of the same type.
        /// </summary>
        public AbsenceType enmAbsenceType;

        /// <summary>
        /// Start and end of the window used by ValidDate, by the backward date walks and by the
        /// paint year filter. Both default to the same date, so with blnPopulateAllDates false
        /// nothing passes ValidDate until a caller widens the range. GetMergedAbsenceValues also
        /// overwrites both through ReturnAbsenceValues.
        /// </summary>
        public DateTime dtmStartDate = clsConstTaxYear.clsDates.dtmTaxYearStart;

        public DateTime dtmEndDate = clsConstTaxYear.clsDates.dtmTaxYearStart;

        /// <summary>
        /// Set by SetEarliestDateAllowed to the end date returned for the employee's last period;
        /// it keeps its previous value when that lookup fails.
        /// </summary>
        public DateTime dtmEarliestDateAllowed = clsConstTaxYear.clsDates.dtmTaxYearStart;

        /// <summary>
        /// Tick count of the previous date selection, used for double-click detection in
        /// OnDateSelected; OnDateChanged pushes it a second into the past.
        /// </summary>
        public int intLastClickTick = 0;

        /// <summary>
        /// Shared marker palette. 01 marks shared reference dates and re-enrolment candidates and
        /// is the starting absence colour. 02 to 08 mark weekly, two-weekly, four-weekly, monthly,
        /// quarterly, half-yearly and annual reference dates in that order.
        /// </summary>
        public static System.Drawing.Color colCalendar01 = System.Drawing.ColorTranslator.FromHtml("#23B53D");


        public static System.Drawing.Color colCalendar02 = System.Drawing.ColorTranslator.FromHtml("#FC9C37");

    
        public static System.Drawing.Color colCalendar03 = System.Drawing.ColorTranslator.FromHtml("#FFBE0B");

   
        public static System.Drawing.Color colCalendar04 = System.Drawing.ColorTranslator.FromHtml("#083D77");

  
        public static System.Drawing.Color colCalendar05 = System.Drawing.ColorTranslator.FromHtml("#274029");

        public static System.Drawing.Color colCalendar06 = System.Drawing.ColorTranslator.FromHtml("#C1B098");

        public static System.Drawing.Color colCalendar07 = System.Drawing.ColorTranslator.FromHtml("#FB5607");

        public static System.Drawing.Color colCalendar08 = System.Drawing.ColorTranslator.FromHtml("#448EEF");

        public static System.Drawing.Color colCalendar09 = System.Drawing.ColorTranslator.FromHtml("#CBD081");

        public static System.Drawing.Color colCalendar10 = System.Drawing.ColorTranslator.FromHtml("#074F57");
   


        /// <summary>
        /// Raises DateSelected, then treats a second selection within the system double-click time
        /// as a double-click. On a three-year re-enrolment calendar it also replaces the circled
        /// choice with the newly selected start date.
        /// </summary>
        protected override void OnDateSelected(DateRangeEventArgs drevent)
        {
            clsSelectedDates objSelectedDate = new clsSelectedDates();

            // Base runs first, so DateSelected handlers see the native selection before the
            // double-click check and the list update.
            base.OnDateSelected(drevent);

            // Environment.TickCount counts milliseconds and wraps, but default unchecked int
            // subtraction still gives the elapsed time. Example: last click at 10,000, now 10,300
            // and a 500 ms double-click time give 300 ≤ 500, so DoubleClick is raised.
            if (Environment.TickCount - intLastClickTick <= SystemInformation.DoubleClickTime)
            {
                this.OnDoubleClick(drevent);
            }
            // Recorded after the check, so the current click becomes the reference for the next
            // one; three quick clicks therefore raise DoubleClick twice.
            intLastClickTick = Environment.TickCount;

            if (enmCalendarType == GalneRen.Payroll.Calendar.Enums.CalendarType.ThreeYearReenrolment)
            {
                // Removes every entry flagged as selected first, so only one chosen date exists;
                // unflagged markers such as reference dates stay.
                ClearAllSelected();

                objSelectedDate.blnSelected = true;
                objSelectedDate.dtmDate = drevent.Start;
                objSelectedDate.colDateColor = colSelected;
                lstSelectedDates.Add(objSelectedDate);
            }

            // Forces a repaint, which reaches OnPaint through the WM_PAINT handling in WndProc.
            this.Invalidate();
        }

        /// <summary>
        /// Windows paint message number, compared in WndProc.
        /// </summary>
        protected static int WM_PAINT = 0x000F;

        /// <summary>
        /// On an absence calendar, each mouse release replaces the previous highlighted range with
        /// one entry per day of the current native selection, tagged with enmAbsenceType and PK 0.
        /// </summary>
        protected override void OnMouseUp(MouseEventArgs drevent)
        {
            clsSelectedDates objSelectedDate = new clsSelectedDates();

            if (enmCalendarType == GalneRen.Payroll.Calendar.Enums.CalendarType.Absence)
            {
                // Highlight entries are recognised only by colour, so any loaded entry whose
                // colour equals colHighlight is removed here as well.
                ClearHighlightedSelection();

                // A native selection of 3 to 5 March adds three highlighted entries, one per day.
                PopulateListWithDateRange(this.SelectionStart, this.SelectionEnd, colHighlight, enmAbsenceType, 0);
            }

            this.Invalidate();

            // Base is called after the list update, so MouseUp subscribers already see the new
            // highlighted entries.
            base.OnMouseUp(drevent);
        }

        //control the double click
        protected override void OnDateChanged(DateRangeEventArgs drevent)
        {
            base.OnDateChanged(drevent);

            // Moves the last-click time a second back, so a selection that follows a date change
            // is compared against an older tick. With a 500 ms double-click time, a selection 200
            // ms later measures 1,200 ms and is not treated as a double-click.
            intLastClickTick = Environment.TickCount - 1000;
        }

        /// <summary>
        /// Lets the native control paint first, then draws the custom layer over it by calling
        /// OnPaint with a Graphics for the whole control; the native month calendar paints itself
        /// rather than raising OnPaint.
        /// </summary>
        protected override void WndProc(ref System.Windows.Forms.Message m)
        {
            try
            {
                base.WndProc(ref m);

                if (m.Msg == WM_PAINT)
                {
                    // Graphics.FromHwnd draws on the control's window, and the clip rectangle
                    // covers the whole control.
                    var graphics = Graphics.FromHwnd(this.Handle);
                    var e = new PaintEventArgs(graphics, new Rectangle(0, 0, this.Width, this.Height));
                    this.OnPaint(e);
                }
            }
            catch (Exception ex)
            {
                // Paint and message errors are shown to the user instead of leaving the message
                // loop; exceptions rethrown by OnPaint end up here.
                MessageBox.Show(ex.Message);
            }

        }

        /// <summary>
        /// Clears all selected dates
        /// </summary>
        /// <returns></returns>
        public bool ClearAllSelected()
        {
            bool blnReturn = true;

            try
            {
                // Walks the list from the end so RemoveAt does not shift entries not yet visited;
                // with 3 entries, i takes 2, then 1, then 0.
                int i = lstSelectedDates.Count;

                while (i-- > 0)
                {
                    if (lstSelectedDates[i].blnSelected)
                    {
                        lstSelectedDates.RemoveAt(i);
                        this.Invalidate();
                    }
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes the mouse-made highlighted range. It uses the same backward walk as
        /// ClearAllSelected but matches by colour instead of the selected flag.
        /// </summary>
        public bool ClearHighlightedSelection()
        {
            bool blnReturn = true;

            try
            {
                int i = lstSelectedDates.Count;

                while (i-- > 0)
                {
                    // Compares whole Color values, so an entry built from the same colHighlight
                    // field matches.
                    if (lstSelectedDates[i].colDateColor == colHighlight)
                    {
                        lstSelectedDates.RemoveAt(i);
                        this.Invalidate();
                    }
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool UpdateHighlightedSelectionToCurrentAbsence(AbsenceType vlngenmAbsenceType)
        {
            bool blnReturn = true;

            try
            {
                int i = lstSelectedDates.Count;

                while (i-- > 0)
                {
                    // Only the absence type changes; the colour stays colHighlight, so the clear
                    // and modification methods still treat these entries as the pending selection.
                    if (lstSelectedDates[i].colDateColor == colHighlight)
                    {
                        lstSelectedDates[i].lngenmAbsenceType = vlngenmAbsenceType;
                        this.Invalidate();
                    }
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// gets the absence pk by date
        /// </summary>
        /// <param name="vdtmDate"></param>
        /// <param name="enmAbsenceType"></param>
        /// <param name="rlngPK"></param>
        /// <returns></returns>
        public bool GetAbsencePKByDate(DateTime vdtmDate, AbsenceType enmAbsenceType, ref int rlngPK)
        {
            bool blnReturn = true;

            clsSelectedDates objSelectedDate = new clsSelectedDates();
            try
            {
                // Find returns the first match, and DateTime equality includes the time of day, so
                // the date passed must carry the same time as the stored entry; a miss sets the PK
                // to 0 and returns false.
                objSelectedDate = lstSelectedDates.Find(e => e.dtmDate == vdtmDate && e.lngenmAbsenceType == enmAbsenceType);

                if (null != objSelectedDate)
                {
                    rlngPK = objSelectedDate.lngPK;
                }
                else
                {
                    rlngPK = 0;
                    blnReturn = false;
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Matches any absence type, because AbsenceType.None makes GetSelectedAbsence compare
        /// dates only.
        /// </summary>
        public bool GetSelectedAbsenceObject(DateTime vdtmSelectionStart, DateTime vdtmSelectionEnd, ref clsSelectedDates robjSelectedDate)
        {
            bool blnReturn = false;

            try
            {
                blnReturn = GetSelectedAbsence(vdtmSelectionStart, vdtmSelectionEnd, AbsenceType.None, ref robjSelectedDate);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Restricts the match to the given absence type unless it is AbsenceType.None.
        /// </summary>
        public bool GetSelectedAbsenceObject(DateTime vdtmSelectionStart, DateTime vdtmSelectionEnd, AbsenceType venmAbsenceTypeCurrent, ref clsSelectedDates robjSelectedDate)
        {
            bool blnReturn = false;

            try
            {
                blnReturn = GetSelectedAbsence(vdtmSelectionStart, vdtmSelectionEnd, venmAbsenceTypeCurrent, ref robjSelectedDate);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Works out how the current selection joins neighbouring saved absences of type
        /// enmAbsenceType. An absence on the day before extends the start and becomes the merge
        /// record. One on the day after extends the end; it becomes the merge record, or the record
        /// to delete when a merge record already exists. Example: a selection of 10–12 March with
        /// absences 5–9 and 13–15 March gives start 5, end 15, the first PK to merge and the second
        /// to delete. Outputs without a neighbour are left unchanged.
        /// </summary>
        public bool GetMergedAbsenceValues(AbsenceType venmAbsenceTypeCurrent, ref DateTime rdtmSelectionStart, ref DateTime rdtmSelectionEnd, ref int rintPKAbsencetoMerge, ref int rintPKAbsenceToDelete)
        {
            bool blnReturn = false;

            DateTime dtmSelectionPreviousDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            DateTime dtmSelectionNextDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;

            clsSelectedDates objSelectedDate = new clsSelectedDates();

            clsEmployeeAbsence objAbsence = new clsEmployeeAbsence();

            try
            {
                // SelectionRange is the native control's current selection. .Date strips any time
                // before stepping back a day, so the lookup matches date-only entries.
                dtmSelectionPreviousDate = SelectionRange.Start;
                dtmSelectionPreviousDate = dtmSelectionPreviousDate.Date.AddDays(-1);

                // Neighbours are matched on the field enmAbsenceType, the type the mouse selection
                // was tagged with.
                if (GetSelectedAbsenceObject(dtmSelectionPreviousDate, dtmSelectionPreviousDate, enmAbsenceType, ref objSelectedDate))
                {
                    // ReturnAbsenceValues writes into the dtmStartDate and dtmEndDate fields, so
                    // this call also moves the window used by ValidDate, the backward walks and
                    // the paint year filter.
                    if (objAbsence.ReturnAbsenceValues(objSelectedDate.lngenmAbsenceType, objSelectedDate.lngPK, ref dtmStartDate, ref dtmEndDate))
                    {
                        rdtmSelectionStart = dtmStartDate;
                        rintPKAbsencetoMerge = objSelectedDate.lngPK;
                        blnReturn = true;
                    }

                }

                dtmSelectionNextDate = SelectionRange.End;
                dtmSelectionNextDate = dtmSelectionNextDate.Date.AddDays(1);

                // objSelectedDate is reused. GetSelectedAbsence resets it through its ref
                // parameter, to null when nothing is found.
                if (GetSelectedAbsenceObject(dtmSelectionNextDate, dtmSelectionNextDate, enmAbsenceType, ref objSelectedDate))
                {
                    if (objAbsence.ReturnAbsenceValues(objSelectedDate.lngenmAbsenceType, objSelectedDate.lngPK, ref dtmStartDate, ref dtmEndDate))
                    {
                        // A PK above zero means the previous-day absence already became the merge
                        // target, so the following absence is the one to remove once merged.
                        if (rintPKAbsencetoMerge > 0)
                        {
                            rintPKAbsenceToDelete = objSelectedDate.lngPK;
                        }
                        else
                        {
                            rintPKAbsencetoMerge = objSelectedDate.lngPK;
                        }

                        rdtmSelectionEnd = dtmEndDate;
                        blnReturn = true;
                    }

                }

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Walks each day from start to end inclusive and returns true if any day has an entry of
        /// the given type, or of any type for None. The ref result is assigned in finally from the
        /// last day's lookup, so for a multi-day range it holds that day's entry or null. The
        /// callers in this class pass a single day.
        /// </summary>
        private bool GetSelectedAbsence(DateTime vdtmSelectionStart, DateTime vdtmSelectionEnd, AbsenceType venmAbsenceTypeCurrent, ref clsSelectedDates robjSelectedDate)
        {
            bool blnReturn = false;

            clsSelectedDates objSelectedDate = new clsSelectedDates();

            int intPK = 0;

            DateTime dtmTempDate;

            try
            {
                dtmTempDate = vdtmSelectionStart;
                // Stops when the date equals end plus one day, so start must not be after end and
                // both must share the same time of day.
                while (dtmTempDate != vdtmSelectionEnd.AddDays(1))
                {
                    if (venmAbsenceTypeCurrent == AbsenceType.None)
                    {
                        objSelectedDate = lstSelectedDates.Find(e => e.dtmDate == dtmTempDate);
                    }
                    else
                    {
                        objSelectedDate = lstSelectedDates.Find(e => e.dtmDate == dtmTempDate && e.lngenmAbsenceType == venmAbsenceTypeCurrent);
                    }

                    if (null != objSelectedDate)
                    {
                        blnReturn = true;
                        // intPK stays 0 in this method, so every found entry passes this test.
                        if (intPK == 0 || objSelectedDate.lngPK == intPK)
                        {
                            robjSelectedDate = objSelectedDate;
                        }
                        else
                        {
                            objSelectedDate = null;
                        }
                    }
                    else
                    {
                        objSelectedDate = null;
                    }

                    dtmTempDate = dtmTempDate.AddDays(1);
                }



            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            finally
            {
                robjSelectedDate = objSelectedDate;
            }

            return blnReturn;
        }

        /// <summary>
        /// gets the type of adding or modifying 
        /// </summary>
        /// <param name="vdtmSelectionStart"></param>
        /// <param name="vdtmSelectionEnd"></param>
        /// <param name="renmModificationMode"></param>
        /// <returns></returns>
        public bool GetModificationModeForAbsence(DateTime vdtmSelectionStart, DateTime vdtmSelectionEnd, AbsenceType venmAbsenceTypeCurrent, ref ModificationMode renmModificationMode)
        {
            // Decides what a selection may do. Update-and-delete needs both ends on the same saved
            // absence of this type and at least one neighbouring day of that type; a lone
            // neighbour must carry the same PK. Insert needs no non-highlighted entry of any type
            // in the range, and anything else gives None. The bool result stays false on every
            // path that returns, so callers read only renmModificationMode.
            bool blnReturn = false;

            clsSelectedDates objSelectedDateStart = new clsSelectedDates();

            clsSelectedDates objSelectedDateEnd = new clsSelectedDates();

            clsSelectedDates objSelectedDateMiddle = new clsSelectedDates();

            bool blnSelectedDateMiddle = false;

            int intPK = 0;

            DateTime dtmTempDate;

            try
            {
                //check for the start and end.

                objSelectedDateStart = lstSelectedDates.Find(e => e.dtmDate == vdtmSelectionStart && e.lngenmAbsenceType == venmAbsenceTypeCurrent && e.colDateColor != this.colHighlight);
                // Highlighted entries are excluded, so the pending mouse selection is not mistaken
                // for a saved absence.
                objSelectedDateEnd = lstSelectedDates.Find(e => e.dtmDate == vdtmSelectionEnd && e.lngenmAbsenceType == venmAbsenceTypeCurrent && e.colDateColor != this.colHighlight);

                //if both are not null then check if the pk is the same.

                if (objSelectedDateStart != null && objSelectedDateEnd != null)
                {
                    // The same PK on both ends means the selection lies inside one saved absence.
                    if (objSelectedDateStart.lngPK == objSelectedDateEnd.lngPK)
                    {
                        intPK = objSelectedDateStart.lngPK;

                        renmModificationMode = ModificationMode.UpdateAndDelete;

                        // The neighbour lookups do not exclude highlighted entries, and a
                        // neighbour in another calendar year is discarded below.
                        objSelectedDateStart = lstSelectedDates.Find(e => e.dtmDate == vdtmSelectionStart.AddDays(-1) && e.lngenmAbsenceType == venmAbsenceTypeCurrent);
                        objSelectedDateEnd = lstSelectedDates.Find(e => e.dtmDate == vdtmSelectionEnd.AddDays(1) && e.lngenmAbsenceType == venmAbsenceTypeCurrent);

                        if (objSelectedDateStart != null)
                        {
                            // Drops a neighbour across the year boundary; a selection starting 1
                            // January loses its 31 December neighbour even when one exists.
                            if (!(vdtmSelectionStart.AddDays(-1).Year == vdtmSelectionStart.Year))
                            {
                                objSelectedDateStart = null;
                            }

                        }

                        if (objSelectedDateEnd != null)
                        {
                            if (!(vdtmSelectionEnd.AddDays(1).Year == vdtmSelectionEnd.Year))
                            {
                                objSelectedDateEnd = null;
                            }
                        }

                        // Worked cases for a saved absence with PK 7 covering 1–10 June. Selecting
                        // 1–10 finds no neighbours and gives None. Selecting 1–5 finds only 6
                        // June, with PK 7, and keeps UpdateAndDelete. Selecting 3–5 finds both
                        // neighbours and keeps UpdateAndDelete.
                        if (objSelectedDateStart == null && objSelectedDateEnd == null)
                        {
                            renmModificationMode = ModificationMode.None;
                        }
                        else if (objSelectedDateStart == null && objSelectedDateEnd != null)
                        {
                            if (intPK != objSelectedDateEnd.lngPK)
                            {
                                renmModificationMode = ModificationMode.None;
                            }

                        }
                        else if (objSelectedDateEnd == null && objSelectedDateStart != null)
                        {
                            if (intPK != objSelectedDateStart.lngPK)
                            {
                                renmModificationMode = ModificationMode.None;
                            }
                        }


                    }
                    else
                    {
                        renmModificationMode = ModificationMode.None;
                    }
                }
                else
                {
                    // At most one end lies on a saved absence of this type, so any saved entry of
                    // the same type inside the range blocks the change.
                    dtmTempDate = vdtmSelectionStart;
                    while (dtmTempDate != vdtmSelectionEnd.AddDays(1))
                    {
                        objSelectedDateMiddle = lstSelectedDates.Find(e => e.dtmDate == dtmTempDate && e.lngenmAbsenceType == venmAbsenceTypeCurrent && e.colDateColor != this.colHighlight);

                        if (null != objSelectedDateMiddle)
                        {
                            blnSelectedDateMiddle = true;
                        }

                        dtmTempDate = dtmTempDate.AddDays(1);
                    }

                    if (blnSelectedDateMiddle)
                    {
                        renmModificationMode = ModificationMode.None;
                    }
                    else
                    {
                        // With no same-type entry in range, insertion is still refused if a saved
                        // entry of another type occupies any day.
                        GetModificationModeForAllAbsences(vdtmSelectionStart, vdtmSelectionEnd, ref renmModificationMode);
                    }
                }




            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            finally
            {
            }

            return blnReturn;
        }



        /// <summary>
        /// Gives Insert only when no non-highlighted entry of any type falls on any day of the
        /// range, otherwise None. It uses the same inclusive walk and preconditions as
        /// GetSelectedAbsence and returns true unless it throws.
        /// </summary>
        private bool GetModificationModeForAllAbsences(DateTime vdtmSelectionStart, DateTime vdtmSelectionEnd, ref ModificationMode renmModificationMode)
        {
            bool blnReturn = true;

            clsSelectedDates objSelectedDate = new clsSelectedDates();

            bool blnSelectedDate = false;

            DateTime dtmTempDate;
            try
            {
                dtmTempDate = vdtmSelectionStart;
                while (dtmTempDate != vdtmSelectionEnd.AddDays(1))
                {
                    // Any absence type counts here, so a holiday or paternity entry on a single
                    // day is enough to refuse insertion.
                    objSelectedDate = lstSelectedDates.Find(e => e.dtmDate == dtmTempDate && e.colDateColor != this.colHighlight);

                    if (null != objSelectedDate)
                    {
                        blnSelectedDate = true;
                    }

                    dtmTempDate = dtmTempDate.AddDays(1);
                }

                if (blnSelectedDate)
                {
                    renmModificationMode = ModificationMode.None;
                }
                else
                {
                    renmModificationMode = ModificationMode.Insert;
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            finally
            {
            }

            return blnReturn;
        }

        #region "singleton functions"

        /// <summary>
        /// Applies the per-type layout. For calendar types other than the two handled here, only
        /// the font and today settings change and intNumberOfMonths stays 1.
        /// </summary>
        private bool SetDefaults(CalendarType venmCalendarType, float vdblNewFontSize)
        {
            bool blnReturn = true;

            try
            {
                // Turns off the native today circle and today text; dates are marked only by the
                // custom entries.
                this.ShowTodayCircle = false;
                this.ShowToday = false;
                this.Visible = true;
                // Keeps the font family and changes only the size. This runs after the box
                // measurements, so it does not alter them.
                this.Font = new Font(this.Font.Name, (float)vdblNewFontSize);


                enmCalendarType = venmCalendarType;


                switch (enmCalendarType)
                {
                    case CalendarType.Absence:

                        // Four columns by three rows show the full year, and 365 allows a
                        // selection across every day of a non-leap year.
                        CalendarDimensions = new Size(4, 3);
                        MaxSelectionCount = 365;
                        intStartMonth = 1;
                        intNumberOfMonths = 12;

                        break;
                    case CalendarType.ThreeYearReenrolment:

                        // One day per selection and a 3 × 2 grid. intStartMonth is not set here,
                        // so the caller sets it, and intStartMonthAdjustment, before the first
                        // paint; GetMonthYearFromNumber cannot name month 0.
                        MaxSelectionCount = 1;
                        CalendarDimensions = new Size(3, 2);
                        intNumberOfMonths = 6;

                        break;
                }

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// sets the earliest date allowed
        /// </summary>
        /// <param name="vlngPKEmployee"></param>
        /// <returns></returns>
        public bool SetEarliestDateAllowed(int vlngPKEmployee)
        {
            bool blnReturn = true;

            clsEmployee objEmployee = new clsEmployee();

            DateTime dtmDate = clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime lngdtmMaxEmploymentEndDate = clsConstTaxYear.clsDates.dtmTaxYearStart;

            try
            {
                // When the lookup fails, dtmEarliestDateAllowed keeps its value and the method
                // still returns true.
                if (objEmployee.GetStartAndEndPeriodOfLastPeriodByEmployee(vlngPKEmployee, ref dtmDate, ref lngdtmMaxEmploymentEndDate))
                {
                    dtmEarliestDateAllowed = lngdtmMaxEmploymentEndDate;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Sets MinDate then MaxDate to 1 January and 31 December of vintTaxYear; a year the
        /// DateTime constructor rejects makes it throw.
        /// </summary>
        public bool SetMinAndMaxDateForYear(int vintTaxYear)
        {
            bool blnReturn = true;

            try
            {
                SetMinDateForYear(vintTaxYear);

                SetMaxDateForYear(vintTaxYear);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool SetMaxDateForYear(int vintTaxYear)
        {
            bool blnReturn = true;

            try
            {
                this.MaxDate = new DateTime(vintTaxYear, 12, 31);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool SetMinDateForYear(int vintTaxYear)
        {
            bool blnReturn = true;

            try
            {
                this.MinDate = new DateTime(vintTaxYear, 1, 1);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Replaces all seven frequency lists with new empty ones; any list handed out earlier,
        /// such as lstMatchingDates, keeps its old contents.
        /// </summary>
        private bool InitializeLists()
        {
            bool blnReturn = true;

            try
            {
                lstDatesWithOnePayFrequency = new List<DateTime>();

                lstDatesWithTwoPayFrequency = new List<DateTime>();

                lstDatesWithThreePayFrequency = new List<DateTime>();

                lstDatesWithFourPayFrequency = new List<DateTime>();

                lstDatesWithFivePayFrequency = new List<DateTime>();

                lstDatesWithSixPayFrequency = new List<DateTime>();

                lstDatesWithSevenPayFrequency = new List<DateTime>();

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Paints a solid banner with the month title in white over the native title area at
        /// (vintX, vintY). On the first paint it also replaces any old overlay label with a new
        /// transparent one from DrawMonthLabel.
        /// </summary>
        private bool DrawMonthBox(int vintX, int vintY, String vstrMonth, Graphics vgraphDraw)
        {
            bool blnReturn = true;

            //Labels make the drawing calendars unreadable so we need to remove them and redraw them was labels.
            try
            {

                // Border and fill use the same colour, so the outline merges into the fill.
                using (Pen borderPen = new Pen(colMonthBox))
                {
                    Rectangle rect = new Rectangle(vintX, vintY, rectMonthBox.Width, rectMonthBox.Height);
                    vgraphDraw.DrawRectangle(borderPen, rect);

                    using (Brush brush = new SolidBrush(colMonthBox))
                    {
                        vgraphDraw.FillRectangle(brush, rect);
                    }

                    using (Font font = new Font(this.Font, FontStyle.Regular))
                    {
                        TextRenderer.DrawText(vgraphDraw, vstrMonth, font, rect, Color.White,
                                              TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                    }
                }

                if (blnPopulated == false)
                {
                    foreach (Control c in this.Controls)
                    {
                        // Labels are matched by the name DrawMonthLabel gives them: "lbl" followed
                        // by the banner title, for example "lblJanuary 2025".
                        if (c.Name == "lbl" + vstrMonth)
                        {
                            c.Dispose();
                        }
                    }

                    DrawMonthLabel(vintX, vintY, vstrMonth);
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Adds an empty transparent label exactly over the banner and brings it to the front; its
        /// name is how DrawMonthBox finds it again.
        /// </summary>
        private bool DrawMonthLabel(int vintX, int vintY, String vstrMonth)
        {
            bool blnReturn = true;
            //draw a label which represents the month

            try
            {
                Label lblMonthName = new Label();
                this.Controls.Add(lblMonthName);

                lblMonthName.Name = "lbl" + vstrMonth;

                lblMonthName.Width = rectMonthBox.Width;
                lblMonthName.Height = rectMonthBox.Height;
                lblMonthName.Location = new Point(vintX, vintY);
                lblMonthName.BackColor = Color.Transparent;
                lblMonthName.BringToFront();
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Places banners in a grid. In the 12-month layout, x is 1, W+9, 2(W+9)−1 and 3(W+9)−2,
        /// and y is 1, 187 and 374, where W is the month box width. With W = 200, the columns start
        /// at 1, 209, 417 and 625.
        /// </summary>
        private bool DrawMonthBoxes(Graphics vgraphDraw)
        {
            bool blnReturn = true;

            try
            {
                switch (intNumberOfMonths)
                {
                    case 12:

                        // Twelve-month titles take their year from SelectionStart, while six-month
                        // titles take it from dtmStartDate through GetMonthYearFromNumber.
                        DrawMonthBox(1, 1, "January " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMonthAdjustmentColumn, 1, "February " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 2) - 1, 1, "March " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 3) - 2, 1, "April " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(1, intMonthAdjustmentRow, "May " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMonthAdjustmentColumn, intMonthAdjustmentRow, "June " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 2) - 1, intMonthAdjustmentRow, "July " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 3) - 2, intMonthAdjustmentRow, "August " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(1, intMonthAdjustmentRow * 2, "September " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMonthAdjustmentColumn, intMonthAdjustmentRow * 2, "October " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 2) - 1, intMonthAdjustmentRow * 2, "November " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 3) - 2, intMonthAdjustmentRow * 2, "December " + this.SelectionStart.Year.ToString(), vgraphDraw);
                        break;

                    // Six months in two rows of three, starting at intStartMonth and running into
                    // the following year once the month number passes 12.
                    case 6:

                        DrawMonthBox(1, 1, GetMonthYearFromNumber(intStartMonth), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMonthAdjustmentColumn, 1, GetMonthYearFromNumber(intStartMonth + 1), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 2) - 1, 1, GetMonthYearFromNumber(intStartMonth + 2), vgraphDraw);
                        DrawMonthBox(1, intMonthAdjustmentRow, GetMonthYearFromNumber(intStartMonth + 3), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMonthAdjustmentColumn, intMonthAdjustmentRow, GetMonthYearFromNumber(intStartMonth + 4), vgraphDraw);
                        DrawMonthBox(((rectMonthBox.Width + intMonthAdjustmentColumn) * 2) - 1, intMonthAdjustmentRow, GetMonthYearFromNumber(intStartMonth + 5), vgraphDraw);

                        break;
                }



                // Set after the banners, so later paints skip recreating the labels.
                blnPopulated = true;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// 8.25 points is the default Windows Forms font size: 8.25 gives a multiplier of 1 and
        /// 16.5 gives 2.
        /// </summary>
        public void SetFontSizeMultiplier(float vdblNewFontSize)
        {
            double dblDefaultFontSize = 8.25;

            dblFontSizeMultiplier = vdblNewFontSize / dblDefaultFontSize;
        }

        /// <summary>
        /// converts a number to a name
        /// </summary>
        /// <param name="vintMonth"></param>
        /// <returns></returns>
        public string GetMonthYearFromNumber(int vintMonth)
        {
            String strYear;

            // Wraps once: with dtmStartDate in 2024, month 14 becomes February 2025. Month numbers
            // 1 to 24 are handled this way.
            if (vintMonth > 12)
            {
                vintMonth = vintMonth - 12;
                strYear = (dtmStartDate.Year + 1).ToString();
            }
            else
            {
                strYear = dtmStartDate.Year.ToString();
            }

            // Month names follow the current culture, so banner text and the DrawMonthBox label
            // names change with the regional settings.
            return CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(vintMonth) + " " + strYear;
        }

        /// <summary>
        /// Measures one day cell. It scans down from intDayTop at x = 1 to the first day row and up
        /// from the bottom edge to the last day row. It then divides the width by 7 and that height
        /// by 6 week rows before scaling. Example: width 227 and rows 40 to 148 give 32 × 18, which
        /// becomes 64 × 36 with a multiplier of 2.
        /// </summary>
        private void SetDayBoxSize()
        {
            int t = this.Height;

            int intWidth = 0;
            int intHeight = 0;

            try
            {
                //find the top of the day.
                while (this.HitTest(1, intDayTop).HitArea != MonthCalendar.HitArea.Date && this.HitTest(1, intDayTop).HitArea != MonthCalendar.HitArea.PrevMonthDate) intDayTop++;

                while (this.HitTest(1, t).HitArea != MonthCalendar.HitArea.Date && this.HitTest(1, t).HitArea != MonthCalendar.HitArea.NextMonthDate) t--;

                rectDayBox = new Rectangle();
                intWidth = (this.Width / 7);
                // Six rows because the native month grid shows six weeks; integer division drops
                // the remainder.
                intHeight = ((t - intDayTop) / 6);

                //change the size of the day box base on the font size.
                intWidth = (int)(intWidth * dblFontSizeMultiplier);
                intHeight = (int)(intHeight * dblFontSizeMultiplier);


                rectDayBox.Size = new Size(intWidth, intHeight);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Measures the banner: the top is the first title or leading-day row, the bottom is the
        /// last day row, the height is a third of that span and the width is the control width less
        /// 5, all then scaled. Example: rows 10 to 148 and width 227 give 222 × 46 before scaling.
        /// </summary>
        private void SetMonthBoxSize()
        {
            int intBottom = this.Height;

            int intWidth = 0;
            int intHeight = 0;

            try
            {
                while (this.HitTest(1, intMonthTop).HitArea != MonthCalendar.HitArea.TitleMonth && this.HitTest(1, intMonthTop).HitArea != MonthCalendar.HitArea.PrevMonthDate) intMonthTop++;

                while (this.HitTest(1, intBottom).HitArea != MonthCalendar.HitArea.Date && this.HitTest(1, intBottom).HitArea != MonthCalendar.HitArea.NextMonthDate) intBottom--;

                rectMonthBox = new Rectangle();
                intWidth = this.Width - 5;
                intHeight = ((intBottom - intMonthTop) / 3);

                //change the size of the month box base on the font size.
                intWidth = (int)(intWidth * dblFontSizeMultiplier);
                intHeight = (int)(intHeight * dblFontSizeMultiplier);


                rectMonthBox.Size = new Size(intWidth, intHeight);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Turns each entry's date into grid coordinates within its month. The day offset d from
        /// the 1st gives row d/7+1 and column d%7, StartDayOfMonthAdjuster shifts these by the
        /// weekday of the 1st, and both then drop to zero-based. Example: the 10th of a month
        /// starting on Wednesday gives d = 9, row 2 and column 2+3 = 5, so Position (4, 1): the
        /// fifth column of the second row.
        /// </summary>
        private void SetPosition(List<clsSelectedDates> lstDates)
        {
            int intRow = 0;
            int intCol = 0;

            try
            {
                lstDates.ForEach(objSelectedDate =>
                {
                    DateTime firstDay = new DateTime(objSelectedDate.dtmDate.Year, objSelectedDate.dtmDate.Month, 1);
                    TimeSpan temp = objSelectedDate.dtmDate.Subtract(firstDay);
                    intRow = ((temp.Days) / 7) + 1;
                    intCol = (temp.Days) % 7;

                    this.StartDayOfMonthAdjuster(objSelectedDate.dtmDate, ref intRow, ref intCol);

                    intRow = intRow - 1;
                    intCol = intCol - 1;

                    // Position holds the column and row only until SetXYCoordinates overwrites it
                    // with pixels, which is why OnPaint reruns this before every draw.
                    objSelectedDate.Position = new Point(intCol, intRow);
                });
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// shifts the column by the day the month starts on, and adds an extra row if the month starts on a sunday, or on a monday in the start month, that way you can see whole month
        /// </summary>
        /// <param name="vdtmDate"></param>
        /// <param name="rintRow"></param>
        /// <param name="rintCol"></param>
        /// <returns></returns>
        private bool StartDayOfMonthAdjuster(DateTime vdtmDate, ref int rintRow, ref int rintCol)
        {
            bool blnReturn = true;


            int intDayOfWeek = 0;

            DateTime dtmTemp = new DateTime();

            try
            {
                dtmTemp = new DateTime(vdtmDate.Year, vdtmDate.Month, 1);

                intDayOfWeek = (int)dtmTemp.DayOfWeek;

                // DayOfWeek numbers Sunday as 0. The re-enrolment calendar counts it as 7, so a
                // month starting on Sunday puts the 1st in the last column.
                if (intDayOfWeek == 0 && enmCalendarType == CalendarType.ThreeYearReenrolment)
                {
                    intDayOfWeek = 7;
                }

                rintCol = rintCol + intDayOfWeek;

                // Wraps an overflow into the next row: a 1st on Saturday (6) with d%7 = 3 gives 9,
                // which becomes column 2 of the following row.
                if (rintCol > 7)
                {
                    rintCol = rintCol - 7;
                    rintRow = rintRow + 1;
                }

                // & on two bools evaluates both sides and gives the same result as &&.
                if (dtmTemp.DayOfWeek == DayOfWeek.Monday & vdtmDate.Month == intStartMonth)
                {
                    rintRow = rintRow + 1;
                }

                if (dtmTemp.DayOfWeek == DayOfWeek.Sunday)
                {
                    rintRow = rintRow + 1;
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Converts the grid Position to pixels: x = column × day width + month x offset, and y =
        /// 61 + row × day height + month y offset. Example: a 32 × 18 day box and Position (4, 1)
        /// in January give (128, 79).
        /// </summary>
        private bool SetXYCoordinates(ref clsSelectedDates robjSelectedDate)
        {
            bool blnReturn = true;

            int intX = 0;
            // Fixed vertical pixel offset added to every marker row.
            int intY = 61;
            int intXMonthAdjustment = 0;
            int intYMonthAdjustment = 0;


            try
            {
                //month box starting positions
                if (GetMonthAdjustment(robjSelectedDate.dtmDate, ref intXMonthAdjustment, ref intYMonthAdjustment))
                {
                    // Position.X is read before it is reassigned, so the same entry must not pass
                    // through here twice without SetPosition running in between.
                    robjSelectedDate.Position.X = intX + (rectDayBox.Width * robjSelectedDate.Position.X) + intXMonthAdjustment;
                    robjSelectedDate.Position.Y = intY + (rectDayBox.Height * robjSelectedDate.Position.Y) + intYMonthAdjustment;
                }
                else
                {
                    blnReturn = false;
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Routes to the offset table for the active layout; with any other intNumberOfMonths, both
        /// offsets stay as passed in.
        /// </summary>
        private bool GetMonthAdjustment(DateTime vdtmDate, ref int rintXMonthAdjustment, ref int rintYMonthAdjustment)
        {
            bool blnReturn = true;

            try
            {
                switch (intNumberOfMonths)
                {
                    case 12:

                        Get12MonthAdjustment(vdtmDate, ref rintXMonthAdjustment, ref rintYMonthAdjustment);

                        break;

                    case 6:

                        Get6MonthAdjustment(vdtmDate, ref rintXMonthAdjustment, ref rintYMonthAdjustment);

                        break;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }




        #region Get12MonthAdjustment

        /// <summary>
        /// Offsets for the 4 × 3 year grid. Columns step by seven day widths plus 9, less 2, 4 and
        /// 7 pixels for columns two to four, and rows step by 187. Example: a day width of 32 gives
        /// x = 0, 231, 462 and 692. These offsets use the day width, while the banners use the
        /// month box width.
        /// </summary>
        private bool Get12MonthAdjustment(DateTime vdtmDate, ref int rintXMonthAdjustment, ref int rintYMonthAdjustment)
        {
            bool blnReturn = true;

            try
            {

                switch (vdtmDate.Month)
                {
                    case 1:

                        rintXMonthAdjustment = 0;

                        rintYMonthAdjustment = 0;

                        break;
                    case 2:

                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMonthAdjustmentColumn - 2;

                        rintYMonthAdjustment = 0;

                        break;
                    case 3:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 2 - 4;

                        rintYMonthAdjustment = 0;

                        break;
                    case 4:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 3 - 7;

                        rintYMonthAdjustment = 0;

                        break;

                    case 5:

                        rintXMonthAdjustment = 0;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;
                    case 6:

                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMonthAdjustmentColumn - 2;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;
                    case 7:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 2 - 4;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;
                    case 8:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 3 - 7;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;

                    case 9:

                        rintXMonthAdjustment = 0;

                        rintYMonthAdjustment = intMonthAdjustmentRow * 2;

                        break;
                    case 10:

                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMonthAdjustmentColumn - 2;

                        rintYMonthAdjustment = intMonthAdjustmentRow * 2;

                        break;
                    case 11:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 2 - 4;

                        rintYMonthAdjustment = intMonthAdjustmentRow * 2;

                        break;
                    case 12:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 3 - 7;

                        rintYMonthAdjustment = intMonthAdjustmentRow * 2;

                        break;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #region Get6MonthAdjustment

        /// <summary>
        /// Picks the slot from Month − intStartMonth + intStartMonthAdjustment, laid out as three
        /// columns by two rows. Example: start month 4 with adjustment 1 puts April in slot 1, June
        /// in slot 3 and September in slot 6. A result outside 1–6, such as January of the next
        /// year here (−2), leaves both offsets at 0.
        /// </summary>
        private bool Get6MonthAdjustment(DateTime vdtmDate, ref int rintXMonthAdjustment, ref int rintYMonthAdjustment)
        {
            bool blnReturn = true;

            try
            {
                switch (vdtmDate.Month - intStartMonth + intStartMonthAdjustment)
                {
                    case 1:

                        rintXMonthAdjustment = 0;

                        rintYMonthAdjustment = 0;

                        break;
                    case 2:

                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMonthAdjustmentColumn - 2;

                        rintYMonthAdjustment = 0;

                        break;
                    case 3:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 2 - 4;

                        rintYMonthAdjustment = 0;

                        break;
                    case 4:

                        rintXMonthAdjustment = 0;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;
                    case 5:

                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMonthAdjustmentColumn - 2;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;
                    case 6:

                        rintXMonthAdjustment = ((rectDayBox.Width * 7) + intMonthAdjustmentColumn) * 2 - 4;

                        rintYMonthAdjustment = intMonthAdjustmentRow;

                        break;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        #endregion

        /// <summary>
        /// Fills the cell as a circle for selected entries or a square otherwise, writes the day
        /// number centred, then outlines the same shape. Entries with Color.Empty draw nothing.
        /// </summary>
        private bool DrawDateBox(Graphics vgraphDraw, clsSelectedDates vobjSelectedDate)
        {
            bool blnReturn = true;
            Rectangle rect;
            Color col = Color.White;
            try
            {
                // Cell rectangle: the top-left corner is the pixel Position set by
                // SetXYCoordinates and the size comes from rectDayBox.
                rect = new Rectangle(vobjSelectedDate.Position.X, vobjSelectedDate.Position.Y, rectDayBox.Width, rectDayBox.Height);

                if (vobjSelectedDate.colDateColor != Color.Empty)
                {
                    if (vobjSelectedDate.blnSelected)
                    {
                        using (Brush brushColor = new SolidBrush(vobjSelectedDate.colDateColor))
                        {
                            vgraphDraw.FillEllipse(brushColor, rect);
                        }

                    }
                    else
                    {
                        using (Brush brushColor = new SolidBrush(vobjSelectedDate.colDateColor))
                        {
                            vgraphDraw.FillRectangle(brushColor, rect);

                        }
                    }


                    if (vobjSelectedDate.colDateColor != Color.Empty)
                    {
                        using (Font font = new Font(this.Font, FontStyle.Regular))
                        {
                            // Text defaults to white; the white-square flag or the highlight
                            // colour switches it to black.
                            if (vobjSelectedDate.blnWhiteSquare || vobjSelectedDate.colDateColor == colHighlight)
                            {
                                col = Color.Black;
                            }
                            using (Brush brushText = new SolidBrush(col))
                            {
                                StringFormat drawFormat = new StringFormat();
                                drawFormat.LineAlignment = StringAlignment.Center;
                                drawFormat.Alignment = StringAlignment.Center;


                                vgraphDraw.DrawString(vobjSelectedDate.dtmDate.Day.ToString(), font, brushText, rect, drawFormat);
                            }

                        }
                    }

                    if (vobjSelectedDate.colDateColor != Color.Empty)
                    {
                        using (Pen p = new Pen(vobjSelectedDate.colDateColor))
                        {
                            Rectangle rec = new Rectangle(vobjSelectedDate.Position.X, vobjSelectedDate.Position.Y, rectDayBox.Width, rectDayBox.Height);

                            if (vobjSelectedDate.blnSelected)
                            {

                                vgraphDraw.DrawEllipse(p, rec);
                            }
                            else
                            {
                                vgraphDraw.DrawRectangle(p, rec);

                            }

                        }
                    }

                }

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        #endregion

        #region singleton functions

        #region OnPaint

        /// <summary>
        /// Draw order: the native paint in base, then the markers, then the banners on top. Only
        /// entries in dtmStartDate's year are drawn, because the month offsets depend on the month
        /// alone and a date from another year would land in the same slot.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            try
            {

                base.OnPaint(e);

                Graphics graphDraw = e.Graphics;

                // Recomputes grid positions for every entry, because the previous paint left pixel
                // values in Position.
                SetPosition(SelectedDates);

                lstSelectedDates.ForEach(objSelectedDate =>
                {
                    if (this.dtmStartDate.Year == objSelectedDate.dtmDate.Year)
                    {
                        if (SetXYCoordinates(ref objSelectedDate))
                        {
                            DrawDateBox(graphDraw, objSelectedDate);
                        }
                    }
                });

                // Banners are drawn after the markers, so they cover any marker overlapping a
                // title area.
                DrawMonthBoxes(graphDraw);


            }
            catch (Exception ex)
            {

                throw ex;
            }



        }

        #endregion

        /// <summary>
        /// this function will populate the lists with dates
        /// </summary>
        public bool PopulateListWithPRPDates(int vintPKCompany, bool blnPRPalignedToTaxperiod, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType vlngenmPayPeriodPRPType, ref ReenrolmentDateStatus vlngenmReenrolmentDateStatus, DateTime vdtmReEnrolmentDate, ref List<clsBLLMessage> lsBLLError)
        {
            // Builds the re-enrolment view. For every pay frequency that has employees in the
            // company, it takes the day after the reference period GetPayReferencePeriod returns
            // for dtmEndDate. It generates that date's earlier recurrences into the next frequency
            // level, reports whether the frequencies line up, and adds markers for the shared
            // dates, the given re-enrolment date and SelectionStart. The levels are not reset
            // here, so a second call continues from the next empty level.
            bool blnReturn = true;

            clsDate objDate = new clsDate();

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            dstLUPayFrequency.tblLUPayFrequencyDataTable dtbLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            clsDALEmployee objDALEmployee = new clsDALEmployee();

            dstEmployee.tblEmployeeDataTable dtbEmployee = new dstEmployee.tblEmployeeDataTable();

            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            BRASAVEL.clsPay objPay = new BRASAVEL.clsPay();

            clsPensionFund objPensionFund = new clsPensionFund();

            clsCompany objCompany = new clsCompany();

            clsDALCompany objDALCompany = new clsDALCompany();

            dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();

            int intRef = 0;

            int intPensionPeriod = 0;
            int intCountEmployees = 0;
            int intCountOfPayFrequencies = 0;

            DateTime dtmPensionReferenceStart = new DateTime();
            DateTime dtmPensionReferenceEnd = new DateTime();

            PayFrequency enmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly;

            bool blnDatesPopulated = true;

            bool blnSet = false;

            bool blnReenrolmentdate = false;

            //get the pr p's prp definition
            objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intRef, blnPRPalignedToTaxperiod);

            // The PRP definition lookup just above runs outside this try and fills intRef, which
            // GetPayReferencePeriod receives for every frequency.
            try
            {
                // When the pay frequency table cannot be read, the method returns false without
                // adding anything.
                if (objDALLUPayFrequency.SelectRows(ref dtbLUPayFrequency))
                {
                    foreach (dstLUPayFrequency.tblLUPayFrequencyRow item in dtbLUPayFrequency.Rows)
                    {
                        // Reset per row, so a failed count call does not carry over the previous
                        // frequency's number.
                        intCountEmployees = 0;

                        // Frequencies with no employees in the company are skipped and do not
                        // count towards alignment.
                        if (objDALEmployee.SelectCountOfEmployeesByPayFrequencyAndCompany(vintPKCompany, item.lngPKLUPayFrequency, ref intCountEmployees))
                        {
                            if (intCountEmployees > 0)
                            {
                                intCountOfPayFrequencies++;

                                //look up the LuPayfrequency record 
                                if (objLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, item.lngPKLUPayFrequency))
                                {
                                    //get the nth pay period
                                    if (objPay.GetTaxWMForNextYearFromPayslipDate(dtmEndDate, clsConstTaxYear.clsDates.dtmTaxYearEnd.AddDays(1), enmPayFrequency, ref intPensionPeriod))
                                    {
                                        //if it is in the year 
                                        //need to adjust to get one payfrequency from this year.
                                        if (dtmEndDate > clsConstTaxYear.clsDates.dtmTaxYearEnd)
                                        {
                                            //if weekly or fortnightly pay frequency offset correctly
                                            if (enmPayFrequency == PayFrequency.PayFrequencyWeekly || enmPayFrequency == PayFrequency.PayFrequency4Weekly || enmPayFrequency == PayFrequency.PayFrequency2Weekly)
                                            {
                                                // When dtmEndDate is past the tax year end, the
                                                // period number is pushed into the following year's
                                                // count: 52 more for weekly, two-weekly and
                                                // four-weekly, and 12 more otherwise. Example:
                                                // weekly period 3 becomes 55.
                                                intPensionPeriod = intPensionPeriod + 52;
                                            }
                                            else
                                            {
                                                intPensionPeriod = intPensionPeriod + 12;
                                            }
                                        }

                                        //get the pension data for that pay frequency
                                        if (objPensionFund.GetPayReferencePeriod(dtmEndDate, ref dtmPensionReferenceStart, ref dtmPensionReferenceEnd, item.lngPKLUPayFrequency, intPensionPeriod, -1, intRef, vlngenmPayPeriodPRPType, vintPKCompany, true))
                                        {

                                            //add the days to get the employee assement start day
                                            dtmPensionReferenceEnd = dtmPensionReferenceEnd.AddDays(1);

                                            //populate the lists
                                            if (!PopulateListWithPRPEndDate(dtmPensionReferenceEnd, enmPayFrequency))
                                            {
                                                blnDatesPopulated = false;
                                            }

                                        }
                                        else
                                        {
                                            blnReturn = false;
                                        }
                                    }
                                    else
                                    {
                                        blnReturn = false;
                                    }
                                }
                                else
                                {
                                    blnReturn = false;
                                }
                            }
                        }
                    }

                    // Status priority: any failed intersection means no alignment. Otherwise one
                    // frequency gives single alignment, and any other count, zero included,
                    // reports multiple.
                    if (!blnDatesPopulated)
                    {
                        vlngenmReenrolmentDateStatus = ReenrolmentDateStatus.NoDateAlignment;
                    }
                    else if (intCountOfPayFrequencies == 1)
                    {
                        vlngenmReenrolmentDateStatus = ReenrolmentDateStatus.AlignmentForSinglePayFrequency;
                    }
                    else
                    {
                        vlngenmReenrolmentDateStatus = ReenrolmentDateStatus.AlignmentForMultiplePayFrequencies;
                    }


                    // GetListOfDates makes lstMatchingDates the deepest non-empty level, the dates
                    // common to all frequencies processed so far.
                    if (blnDatesPopulated)
                    {
                        //if enough dates are populated in the selection analysis clash then continue.
                        if (GetListOfDates(ref lstMatchingDates))
                        {
                            foreach (DateTime item in lstMatchingDates)
                            {

                                // Only shared dates inside ValidDate's window get markers, though
                                // all of them stay in lstMatchingDates.
                                if (ValidDate(item))
                                {
                                    // When IsReenrolmentDateSet returns true, the first valid
                                    // shared date also gets a circled marker on top of its square;
                                    // blnReenrolmentdate limits that to one date. The company
                                    // check still runs for every valid date, because it comes
                                    // first in the condition.
                                    if (objCompany.IsReenrolmentDateSet(vintPKCompany, ref lsBLLError) && !blnReenrolmentdate)
                                    {
                                        lstSelectedDates.Add(new clsSelectedDates(item, colCalendar01, false, false));
                                        lstSelectedDates.Add(new clsSelectedDates(item, colSelected, true, false));
                                        blnReenrolmentdate = true;
                                    }
                                    else
                                    {
                                        lstSelectedDates.Add(new clsSelectedDates(item, colCalendar01, false, false));
                                    }

                                }
                            }
                        }
                    }

                    //draw the reenrolment date
                    if (vdtmReEnrolmentDate >= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // Any date at or after the default column value counts as set and gets a
                        // circled marker; the line after this block adds a white marker for
                        // SelectionStart.
                        lstSelectedDates.Add(new clsSelectedDates(vdtmReEnrolmentDate, colSelected, true, false));
                    }

                    //draw todays day
                    lstSelectedDates.Add(new clsSelectedDates(this.SelectionStart, Color.White, false, true));



                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }



            return blnReturn;

        }

        /// <summary>
        /// Picks the deepest non-empty level, from seven down to one, by assigning that list itself
        /// rather than a copy; it returns false when all levels are empty.
        /// </summary>
        private bool GetListOfDates(ref List<DateTime> rlstDates)
        {
            bool blnReturn = true;

            try
            {
                if (lstDatesWithSevenPayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithSevenPayFrequency;
                }
                else if (lstDatesWithSixPayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithSixPayFrequency;
                }
                else if (lstDatesWithFivePayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithFivePayFrequency;
                }
                else if (lstDatesWithFourPayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithFourPayFrequency;
                }
                else if (lstDatesWithThreePayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithThreePayFrequency;
                }
                else if (lstDatesWithTwoPayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithTwoPayFrequency;
                }
                else if (lstDatesWithOnePayFrequency.Count > 0)
                {
                    rlstDates = lstDatesWithOnePayFrequency;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Writes one frequency's recurrences into the first empty level. It walks back from
        /// dtmPayReferenceEndDate by the frequency's step while the date is after dtmStartDate,
        /// keeps dates also present in the previous level, and adds a frequency-coloured marker for
        /// dates inside ValidDate's window. It returns false when all seven levels are full or when
        /// no date matched a non-empty previous level.
        /// </summary>
        public bool PopulateListWithPRPEndDate(DateTime dtmPayReferenceEndDate, PayFrequency enmPayFrequency)
        {
            bool blnReturn = true;


            List<DateTime> lstTemp = new List<DateTime>();
            List<DateTime> lstPrevious = new List<DateTime>();

            bool blnValid = false;


            try
            {
                if (!GetEmptyListAndPreviousList(ref lstTemp, ref lstPrevious))
                {
                    blnReturn = false;
                }
                else
                {

                    // PayFrequencyNone adds nothing and returns true, so the next frequency fills
                    // the same empty level.
                    switch (enmPayFrequency)
                    {
                        case PayFrequency.PayFrequency2Weekly:

                            // The do-while processes the first date even when it is not after
                            // dtmStartDate.
                            do
                            {
                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar03, false,false));
                                }

                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-14);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            // Without a previous level, every date is kept. With one, zero matches
                            // means the frequencies share no date, and the caller reports no
                            // alignment.
                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;

                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:

                            do
                            {
                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar04, false, false));
                                }

                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-28);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;

                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:

                            // Example for monthly from 6 April: 6 April, 6 March, 6 February and
                            // so on. A later weekly pass from 6 April keeps only the weekly steps
                            // that land on those same dates.
                            do
                            {
                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar05, false, false));
                                }

                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddMonths(-1);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;

                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone:

                            break;
                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:

                            do
                            {

                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar06, false, false));
                                }

                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddMonths(-3);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;

                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                            do
                            {

                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar02, false, false));
                                }

                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-7);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;

                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:

                            do
                            {
                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                // The annual case steps back 28 days before the marker check and
                                // then a year, so markers sit 28 days before each list date and
                                // later list dates carry that shift. Example from 6 April 2025:
                                // the list gets 6 April 2025, the marker goes on 9 March 2025, and
                                // the next list date is 9 March 2024.
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-28);

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar08, false, false));
                                }



                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddYears(-1);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;

                        case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:

                            do
                            {
                                if (GetPreviousList(lstPrevious, ref lstTemp, dtmPayReferenceEndDate))
                                {
                                    blnValid = true;
                                }

                                if (ValidDate(dtmPayReferenceEndDate))
                                {
                                    lstSelectedDates.Add(new clsSelectedDates(dtmPayReferenceEndDate, colCalendar07, false, false));
                                }

                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddMonths(-6);
                            } while (dtmPayReferenceEndDate > dtmStartDate);

                            if (!blnValid && lstPrevious.Count > 0)
                            {
                                blnReturn = false;
                            }

                            break;
                    }


                }

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// True only strictly between dtmStartDate and dtmEndDate, with both ends excluded, or for
        /// any date when blnPopulateAllDates is set; &amp; binds tighter than ||, so the flag
        /// overrides the window.
        /// </summary>
        private bool ValidDate(DateTime vdtmPayReferenceEndDate)
        {
            bool blnReturn = false;

            try
            {
                if ((vdtmPayReferenceEndDate > dtmStartDate) & (vdtmPayReferenceEndDate < dtmEndDate) || blnPopulateAllDates)
                {
                    blnReturn = true;
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Returns the first empty level and the one before it. For level one, the previous list
        /// stays the caller's empty list, so GetPreviousList accepts every date. Returns false when
        /// all seven levels are filled.
        /// </summary>
        private bool GetEmptyListAndPreviousList(ref List<DateTime> rlstEmptyDates, ref List<DateTime> rlstPreviousDates)
        {
            bool blnReturn = true;

            try
            {
                if (lstDatesWithOnePayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithOnePayFrequency;
                }
                else if (lstDatesWithTwoPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithTwoPayFrequency;
                    rlstPreviousDates = lstDatesWithOnePayFrequency;
                }
                else if (lstDatesWithThreePayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithThreePayFrequency;
                    rlstPreviousDates = lstDatesWithTwoPayFrequency;
                }
                else if (lstDatesWithFourPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithFourPayFrequency;
                    rlstPreviousDates = lstDatesWithThreePayFrequency;
                }
                else if (lstDatesWithFivePayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithFivePayFrequency;
                    rlstPreviousDates = lstDatesWithFourPayFrequency;
                }
                else if (lstDatesWithSixPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithSixPayFrequency;
                    rlstPreviousDates = lstDatesWithFivePayFrequency;
                }
                else if (lstDatesWithSevenPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithSevenPayFrequency;
                    rlstPreviousDates = lstDatesWithSixPayFrequency;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Adds a marker for every date in the deepest non-empty level, without the ValidDate
        /// window that PopulateListWithPRPDates applies.
        /// </summary>
        private bool SetListOfDates()
        {
            bool blnReturn = true;

            try
            {
                if (lstDatesWithSevenPayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithSevenPayFrequency);
                }
                else if (lstDatesWithSixPayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithSixPayFrequency);
                }
                else if (lstDatesWithFivePayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithFivePayFrequency);
                }
                else if (lstDatesWithFourPayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithFourPayFrequency);
                }
                else if (lstDatesWithThreePayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithThreePayFrequency);
                }
                else if (lstDatesWithTwoPayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithTwoPayFrequency);
                }
                else if (lstDatesWithOnePayFrequency.Count > 0)
                {
                    PopulateSelectedDates(lstDatesWithOnePayFrequency);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Each date becomes a colCalendar01 marker; a date already in lstSelectedDates is added
        /// again as a second entry.
        /// </summary>
        private bool PopulateSelectedDates(List<DateTime> rlstDates)
        {
            bool blnReturn = true;

            try
            {
                foreach (DateTime dtmDate in rlstDates)
                {
                    lstSelectedDates.Add(new clsSelectedDates(dtmDate, colCalendar01, false,false));
                }

            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// The intersection step: with no previous list every date is kept; otherwise only dates in
        /// the previous list are kept, compared by exact DateTime equality. The return value says
        /// whether this date was kept.
        /// </summary>
        private bool GetPreviousList(List<DateTime> vlstPreviousList, ref List<DateTime> rlstEmptyDates, DateTime vdtmPayReferenceEndDate)
        {
            bool blnReturn = false;

            try
            {
                if (vlstPreviousList.Count > 0)
                {
                    if (vlstPreviousList.Contains(vdtmPayReferenceEndDate))
                    {
                        rlstEmptyDates.Add(vdtmPayReferenceEndDate);

                        blnReturn = true;

                    }
                }
                else
                {
                    rlstEmptyDates.Add(vdtmPayReferenceEndDate);

                    blnReturn = true;

                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }


            return blnReturn;
        }

        /// <summary>
        /// this function will populate the lists with dates
        /// </summary>
        /// <param name="vlngPKEmployee"></param>
        public bool PopulateListWithAbsences(int vlngPKEmployee)
        {
            // Reloads the absence view from scratch: absences, then holidays, then paternity pay
            // rows, each later source loaded only when the earlier one returned true.
            bool blnReturn = true;

            try
            {
                // Clears everything, including re-enrolment markers and the pending highlight.
                lstSelectedDates.Clear();

                if (PopulateListWithEmployeeAbsence(vlngPKEmployee))
                {
                    if (PopulateListWithEmployeeHoliday(vlngPKEmployee))
                    {
                        if (PopulateListWithEmployeeSPP(vlngPKEmployee))
                        {

                        }
                    }
                }

                // The list was cleared above, so this removes only loaded entries whose colour
                // equals colHighlight.
                ClearHighlightedSelection();
            }
            catch (Exception ex)
            {
                // Exceptions become a false result here rather than being rethrown, unlike in the
                // loaders this method calls.
                blnReturn = false;
            }

            return blnReturn;

        }

        private bool PopulateListWithEmployeeAbsence(int vlngPKEmployee)
        {
            bool blnReturn = true;

            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dtbAbsences = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();

            clsEmployeeAbsence objAbsence = new clsEmployeeAbsence();

            Color colDate = colCalendar01;

            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
                if (objAbsence.GetRowsByFKEmployee(vlngPKEmployee, ref dtbAbsences))
                {
                    foreach (dstEmployeeAbsence.tblEmployeeAbsenceRow item in dtbAbsences.Rows)
                    {
                        // Rows for which ReturnCalendarColour returns false are skipped.
                        if (objDesign.ReturnCalendarColour((AbsenceType)item.lngenmAbsenceType, ref colDate))
                        {
                            if (item.dtmAbsenceStartDate == item.dtmAbsenceEndDate)
                            {
                                lstSelectedDates.Add(new clsSelectedDates(item.dtmAbsenceStartDate, colDate, false, false, (AbsenceType)item.lngenmAbsenceType, item.lngPKEmployeeAbsence));
                            }
                            else
                            {
                                // blnReturn takes the result of the latest range only, so an
                                // earlier false can be replaced by a later true.
                                blnReturn = PopulateListWithDateRange(item.dtmAbsenceStartDate, item.dtmAbsenceEndDate, colDate, (AbsenceType)item.lngenmAbsenceType, item.lngPKEmployeeAbsence);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same pattern as the absence loader, using holiday rows and their holiday PKs.
        /// </summary>
        private bool PopulateListWithEmployeeHoliday(int vlngPKEmployee)
        {
            bool blnReturn = true;

            dstEmployeeHoliday.tblEmployeeHolidayDataTable dtbHolidays = new dstEmployeeHoliday.tblEmployeeHolidayDataTable();

            clsEmployeeHoliday objHoliday = new clsEmployeeHoliday();

            Color colDate = colCalendar01;

            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
                if (objHoliday.GetRowsByFKEmployee(vlngPKEmployee, ref dtbHolidays))
                {
                    foreach (dstEmployeeHoliday.tblEmployeeHolidayRow item in dtbHolidays.Rows)
                    {

                        if (objDesign.ReturnCalendarColour((AbsenceType)item.lngenmAbsenceType, ref colDate))
                        {
                            if (item.dtmStartDate == item.dtmEndDate)
                            {
                                lstSelectedDates.Add(new clsSelectedDates(item.dtmStartDate, colDate, false, false, (AbsenceType)item.lngenmAbsenceType, item.lngPKEmployeeHoliday));
                            }
                            else
                            {
                                blnReturn = PopulateListWithDateRange(item.dtmStartDate, item.dtmEndDate, colDate, (AbsenceType)item.lngenmAbsenceType, item.lngPKEmployeeHoliday);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Every row is added as a range from notified leave start to notified leave end, with the
        /// PaternityPay type and colour.
        /// </summary>
        private bool PopulateListWithEmployeeSPP(int vlngPKEmployee)
        {
            bool blnReturn = true;

            dstEmployeeSPP.tblEmployeeSPPDataTable dtbSPP = new dstEmployeeSPP.tblEmployeeSPPDataTable();

            clsEmployeeSPP objSPP = new clsEmployeeSPP();

            Color colDate = colCalendar01;

            NORMEVEX.Design.clsDesign objDesign = new NORMEVEX.Design.clsDesign();

            try
            {
                if (objSPP.GetRowsByFKEmployee(vlngPKEmployee, ref dtbSPP))
                {
                    foreach (dstEmployeeSPP.tblEmployeeSPPRow item in dtbSPP.Rows)
                    {

                        if (objDesign.ReturnCalendarColour(AbsenceType.PaternityPay, ref colDate))
                        {
                            blnReturn = PopulateListWithDateRange(item.dtmNotifiedLeaveStart, item.dtmNotifiedLeaveEnd, colDate, AbsenceType.PaternityPay, item.lngPKEmployeeSPP);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// Adds one entry per day from start to end inclusive, all sharing colour, type and PK; 3
        /// to 5 March adds three entries. Start must not be after end, and both must share the time
        /// of day for the loop to reach end plus one.
        /// </summary>
        private bool PopulateListWithDateRange(DateTime vdtmStartDate, DateTime vdtmEndDate, Color colDate, AbsenceType enmAbsenceType, int lngPK)
        {
            bool blnReturn = true;

            try
            {
                if (vdtmStartDate == vdtmEndDate)
                {
                    lstSelectedDates.Add(new clsSelectedDates(vdtmStartDate, colDate, false, false, enmAbsenceType, lngPK));
                }
                else
                {
                    for (DateTime dtmTemp = vdtmStartDate; dtmTemp != vdtmEndDate.AddDays(1); dtmTemp = dtmTemp.AddDays(1))
                    {
                        lstSelectedDates.Add(new clsSelectedDates(dtmTemp, colDate, false, false, enmAbsenceType, lngPK));
                    }
                }


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;

        }

        /// <summary>
        /// Clamps the start up to MinDate or, only when the start is already in range, the end down
        /// to MaxDate; one call adjusts at most one of the two.
        /// </summary>
        public bool ValidateCalendarDates(ref DateTime rdtmStartDate, ref DateTime rdtmEndDate)
        {
            bool blnReturn = true;

            try
            {
                if (rdtmStartDate < MinDate)
                {
                    rdtmStartDate = MinDate;
                }
                else if (rdtmEndDate > MaxDate)
                {
                    rdtmEndDate = MaxDate;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }







        /// <summary>
        /// True when any entry without the selected flag falls on the date, with the time of day
        /// compared too; circled selections are ignored. The whole list is scanned even after a
        /// match.
        /// </summary>
        public bool IsDateInSelectedList(DateTime vdtmDate)
        {
            bool blnReturn = false;

            try
            {
                lstSelectedDates.ForEach(objSelectedDate =>
                {
                    if (objSelectedDate.dtmDate == vdtmDate && !objSelectedDate.blnSelected)
                    {
                        blnReturn = true;
                    }
                });


            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Exact DateTime match against lstMatchingDates, which after PopulateListWithPRPDates is
        /// the deepest frequency level itself.
        /// </summary>
        public bool IsDateInMatchingList(DateTime vdtmDate)
        {
            bool blnReturn = false;

            try
            {
                lstMatchingDates.ForEach(dtmSelectedDate =>
                {
                    if (dtmSelectedDate == vdtmDate)
                    {
                        blnReturn = true;
                    }
                });



            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }



        #endregion
    }
}
