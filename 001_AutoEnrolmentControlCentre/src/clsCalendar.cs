/*
 * Extends the Windows Forms month calendar so that chosen dates are redrawn as coloured circles or
 * squares and each month heading is covered by a filled box. OnDateSelected records picks in
 * lstSelectedDates and invalidates the control. On every WM_PAINT the native control paints first,
 * then WndProc calls OnPaint again on a Graphics taken from the window handle. OnPaint passes each
 * stored date through SetPosition and StartDayOfMonthAdjuster to get a grid cell, then through
 * SetXYCoordinates and GetMonthAdjustment to get pixels, draws it with DrawDateBox, and draws the
 * month boxes last. The layout, twelve months in a 4 by 3 grid or six in a 3 by 2 grid, is fixed
 * in the constructor from enmCalendarType, and drawing and placement both read the shared
 * rectDayBox, rectMonthBox and intNumberOfMonths.
 */
using NORMEVEX;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using GalneRen.Payroll;
using CalendarType = GalneRen.Payroll.Calendar.Enums.CalendarType;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Class to handle the construction and challenges associated with the selection of dates from a monthly calendar
    /// </summary>
    /// 
    public class clsCalendar : MonthCalendar
    {
        /// <summary>
        /// Ten colours read from HTML hex strings and held as statics, so every calendar instance
        /// shares the same values.
        /// </summary>
        private static Color colCalendar01 = ColorTranslator.FromHtml("#23B53D");
        private static Color colCalendar02 = ColorTranslator.FromHtml("#FC9C37");
        private static Color colCalendar03 = ColorTranslator.FromHtml("#FFBE0B");
        private static Color colCalendar04 = ColorTranslator.FromHtml("#083D77");
        private static Color colCalendar05 = ColorTranslator.FromHtml("#274029");
        private static Color colCalendar06 = ColorTranslator.FromHtml("#C1B098");
        private static Color colCalendar07 = ColorTranslator.FromHtml("#FB5607");
        private static Color colCalendar08 = ColorTranslator.FromHtml("#448EEF");
        private static Color colCalendar09 = ColorTranslator.FromHtml("#CBD081");
        private static Color colCalendar10 = ColorTranslator.FromHtml("#074F57");
        /// <summary>
        /// The month header fill; its RGB values equal the hex in colSelected, so a selected day's
        /// circle is the same colour as the month boxes.
        /// </summary>
        private static Color colMonthBox = Color.FromArgb(132, 45, 145);
        private static Color colSelected = ColorTranslator.FromHtml("#842D91");
        /// <summary>
        /// Day boxes drawn in this colour get black digits instead of white in DrawDateBox, as do
        /// entries flagged blnWhiteSquare.
        /// </summary>
        private static Color colHighlight = ColorTranslator.FromHtml("#a1bdbf");
        /// <summary>
        /// Font size the layout was measured at; SetFontSizeMultiplier divides the chosen size by
        /// it, so the default 9 gives a scale of about 1.09.
        /// </summary>
        private const double dblORIGINAL_SIZE = 8.25;
        /// <summary>
        /// Horizontal gap added between month columns, both when drawing month boxes and when
        /// offsetting day boxes for the later months in a row.
        /// </summary>
        private const int intMONTH_ADJUSTMENT_COLUMN = 9;
        /// <summary>
        /// Vertical offset of the second row of months in the twelve-month layout; the third row
        /// uses the literal 374, which is twice this value.
        /// </summary>
        private const int intMONTH_ADJUSTMENT_ROW = 187;

        /// <summary>
        /// Set after the first complete DrawMonthBoxes pass; while it is false, DrawMonthBox also
        /// creates the overlay label for each month, so labels are built on that pass rather than
        /// on every paint.
        /// </summary>
        private bool blnPopulated = false;
        /// <summary>
        /// Scale applied to the measured day box width and height; 1 means no scaling.
        /// </summary>
        private double dblFontSizeMultiplier = 1;
        /// <summary>
        /// First month of the six-month layout, used to name the month boxes and to index
        /// Get6MonthAdjustment; it is also the only month whose Monday start shifts dates down a
        /// row.
        /// </summary>
        private int intStartMonth = 1;
        /// <summary>
        /// SetDefaults leaves this at 12 or 6; any other value makes DrawMonthBoxes and
        /// GetMonthAdjustment skip their switch, so no boxes are drawn and date offsets stay zero.
        /// </summary>
        private int intNumberOfMonths = 12;
        /// <summary>
        /// Dates highlighted on every paint; OnPaint overwrites each entry's Position with pixel
        /// coordinates each time it draws.
        /// </summary>
        private List<clsSelectedDates> lstSelectedDates = new List<clsSelectedDates>();
        /// <summary>
        /// Only its year is read: OnPaint draws dates from this year alone, and
        /// GetMonthYearFromNumber labels months 13 to 24 with the following year.
        /// </summary>
        private DateTime dtmStartDate = clsConstTaxYear.clsDates.dtmTaxYearStart;
        private DateTime dtmEndDate = clsConstTaxYear.clsDates.dtmTaxYearStart;
        private DateTime dtmEarliestDateAllowed = clsConstTaxYear.clsDates.dtmTaxYearStart;
        /// <summary>
        /// Only the size is used: one day cell's width and height in pixels, measured by
        /// SetDayBoxSize and used to turn grid cells into pixel positions.
        /// </summary>
        private Rectangle rectDayBox = new Rectangle();
        /// <summary>
        /// Only the size is used, as the width and height of each month header box and of its
        /// overlay label.
        /// </summary>
        private Rectangle rectMonthBox = new Rectangle();
        /// <summary>
        /// Environment.TickCount of the last date selection, compared with the system double-click
        /// time to turn two quick selections into a DoubleClick.
        /// </summary>
        private int intLastClickTick = 0;

        /// <summary>
        /// DefaultValue only guides the designer and does not initialise the property, so the
        /// constructor replaces the zero values with these defaults.
        /// </summary>
        [Description("Sets the Calendar Type"), Category("Values"), DefaultValue(CalendarType.ThreeYearReenrolment), Browsable(true)]
        public CalendarType enmCalendarType { get; set; }
        [Description("Sets the Font Size"), Category("Values"), DefaultValue(9), Browsable(true)]
        public float dblFontSize { get; set; }
        [Description("Sets the Start Month Adjustment"), Category("Values"), DefaultValue(1), Browsable(true)]
        public int intStartMonthAdjustment { get; set; }

        /// <summary>
        /// List of dates with one pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithOnePayFrequency { get; set; }

        /// <summary>
        /// List of dates with two pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithTwoPayFrequency { get; set; }

        /// <summary>
        /// List of dates with three pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithThreePayFrequency { get; set; }

        /// <summary>
        /// List of dates with four pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithFourPayFrequency { get; set; }

        /// <summary>
        /// List of dates with five pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithFivePayFrequency { get; set; }

        /// <summary>
        /// List of dates with six pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithSixPayFrequency { get; set; }

        /// <summary>
        /// List of dates with seven pay frequency
        /// </summary>
        /// 
        private List<DateTime> lstDatesWithSevenPayFrequency { get; set; }

        public clsCalendar()
        {
            InitializeComponent();
            // Auto-properties start as 0 and None; they have to be replaced before
            // SetFontSizeMultiplier and SetDefaults read them, so the order of these calls
            // matters.
            CheckForNullPropertiesAndSetDefaults();
            InitializeLists();
            // With the default size of 9 the multiplier becomes 9 / 8.25, about 1.0909.
            SetFontSizeMultiplier(dblFontSize);
            // SetDefaults reads enmCalendarType as it stands at construction, so the grid size and
            // selection limit follow the type in effect at that moment.
            SetDefaults();
        }

        private void CheckForNullPropertiesAndSetDefaults()
        {
            // Zero means unset for each of these three properties, so a zero can never be kept; it
            // is always replaced by the default.
            if (dblFontSize == 0)
            {
                dblFontSize = 9;
            }

            // None is treated as unset and becomes the three-year re-enrolment type.
            if (enmCalendarType == CalendarType.None)
            {
                enmCalendarType = CalendarType.ThreeYearReenrolment;
            }

            if (intStartMonthAdjustment == 0)
            {
                intStartMonthAdjustment = 1;
            }
        }

        #region Overrides
        protected override void OnPaint(PaintEventArgs pe)
        {
            try
            {
                // The native calendar is drawn first so that the highlights and month boxes below
                // paint over it.
                base.OnPaint(pe);
                Graphics graphDraw = pe.Graphics;

                // Recomputes each entry's grid cell from its date for SetXYCoordinates to convert
                // to pixels; this has to run first on every paint because the pixel conversion
                // overwrites Position.
                SetPosition(lstSelectedDates);
                lstSelectedDates.ForEach(delegate(clsSelectedDates objSelectedDate)
                {
                    // Entries from any year other than dtmStartDate's year are skipped and not
                    // drawn at all.
                    if (dtmStartDate.Year == objSelectedDate.dtmDate.Year)
                    {
                        // A date is drawn only when SetXYCoordinates reports that its month offset
                        // was worked out.
                        if (SetXYCoordinates(ref objSelectedDate))
                        {
                            DrawDateBox(graphDraw, objSelectedDate);
                        }
                    }
                });
                // Month boxes are drawn last so they sit on top of everything painted before them.
                DrawMonthBoxes(graphDraw);
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        protected override void OnDateSelected(DateRangeEventArgs drevent)
        {
            clsSelectedDates objSelectedDate = new clsSelectedDates();

            // The base handler raises DateSelected for subscribers before this control records the
            // date.
            base.OnDateSelected(drevent);

            // Two selections within SystemInformation.DoubleClickTime milliseconds are reported as
            // a DoubleClick; with a 500 ms setting, picks 300 ms apart fire it and picks 700 ms
            // apart do not.
            if (System.Environment.TickCount - intLastClickTick <= SystemInformation.DoubleClickTime)
            {
                this.OnDoubleClick(drevent);
            }
            // Recorded after the check so that the current pick is compared with the previous one.
            intLastClickTick = System.Environment.TickCount;

            // Only the three-year re-enrolment calendar records clicks; other types still raise
            // the events but add nothing to lstSelectedDates here.
            if (enmCalendarType == CalendarType.ThreeYearReenrolment)
            {
                int intLast = lstSelectedDates.Count - 1;

                // The three-year re-enrolment calendar keeps only one selected date: if the last entry is a
                // selection it is removed before the new one is added, so the list holds at most
                // one item with blnSelected set, and it is always the last one.
                if (intLast >= 0 && lstSelectedDates[intLast].blnSelected)
                {
                    lstSelectedDates.RemoveAt(intLast);
                    Invalidate();
                }

                // Selected entries draw as a filled circle in colSelected; only drevent.Start is
                // kept, and with MaxSelectionCount set to 1 for this type the range holds a single
                // day.
                objSelectedDate.blnSelected = true;
                objSelectedDate.dtmDate = drevent.Start;
                objSelectedDate.colDateColor = colSelected;

                lstSelectedDates.Add(objSelectedDate);
            }

            // Requests a repaint so that the new circle, and the removal of the old one, appear.
            Invalidate();
        }

        protected override void OnDateChanged(DateRangeEventArgs drevent)
        {
            base.OnDateChanged(drevent);

            // Backdates the last click by 1000 ms, so a selection right after a date change counts
            // as a double click only if the double-click time exceeds 1000 ms plus the time since
            // the change.
            intLastClickTick = System.Environment.TickCount - 1000;
        }

        // Need this constant defined here because it's not already defined in Microsoft.Win32.
        protected static int WM_PAINT = 0x000F;

        // Override the message handling to insert a little hook
        protected override void WndProc(ref Message m)
        {
            try
            {
                // The native control handles the message and paints first; the custom drawing is
                // layered on top afterwards.
                base.WndProc(ref m);

                if (m.Msg == WM_PAINT)
                {
                    // OnPaint is called by hand with a Graphics from the window handle that covers
                    // the whole control, so the custom drawing follows the native paint done in
                    // base.WndProc.
                    Graphics calendarGraphic = Graphics.FromHwnd(Handle);
                    PaintEventArgs pE = new PaintEventArgs(calendarGraphic, new Rectangle(0, 0, Width, Height));
                    OnPaint(pE);
                }
            }
            catch (Exception e)
            {
                // This is important because .Net framework silently swallows exceptions during painting.
                MessageBox.Show(e.Message);
            }
            
        }
        #endregion

        #region Position and Size Draw Month Box
        /// <summary>
        /// Sets the Date Selection Position of the Calendar to Match the screen location
        /// </summary>
        /// <param name="lstDates"></param>
        private void SetPosition(List<clsSelectedDates> lstDates)
        {
            int intRow = 0;
            int intCol = 0;

            try
            {
                lstDates.ForEach(delegate(clsSelectedDates objSelectedDate)
                {
                    DateTime dtmFirstOfMonth = new DateTime(objSelectedDate.dtmDate.Year, objSelectedDate.dtmDate.Month, 1);
                    TimeSpan tsDiffernece = objSelectedDate.dtmDate.Subtract(dtmFirstOfMonth);

                    // Cells are Monday-first. For example, the 10th of a month starting on
                    // Wednesday is 9 days in, which gives row 2 and column 2; the adjuster adds 3
                    // for Wednesday to make column 5, and the decrements below leave (4, 1), the
                    // fifth column of the second row.
                    intRow = (tsDiffernece.Days / 7) + 1;
                    intCol = tsDiffernece.Days % 7;

                    StartDayOfMonthAdjuster(objSelectedDate.dtmDate, ref intRow, ref intCol);

                    // Rows and columns arrive one-based from the adjuster and are stored
                    // zero-based, with X as the column and Y as the row.
                    intRow--;
                    intCol--;
                    objSelectedDate.Position = new Point(intCol, intRow);
                });
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        /// <summary>
        /// Draws a coloured box around the selected date
        /// </summary>
        /// <param name="vgraphDraw"></param>
        /// <param name="vobjSelectedDate"></param>
        private void DrawDateBox(Graphics vgraphDraw, clsSelectedDates vobjSelectedDate)
        {
            Rectangle rectLocal;
            Color colText = Color.White;

            try
            {
                // The box is placed at Position, which by now holds pixels from SetXYCoordinates,
                // and is sized to one day cell.
                rectLocal = new Rectangle(vobjSelectedDate.Position.X, vobjSelectedDate.Position.Y, rectDayBox.Width, rectDayBox.Height);

                // An entry with no colour draws nothing at all.
                if (vobjSelectedDate.colDateColor != Color.Empty)
                {
                    // Selected dates are drawn as filled circles and other dates as filled
                    // squares, and a matching outline is drawn afterwards.
                    if (vobjSelectedDate.blnSelected)
                    {
                        using (Brush brush = new SolidBrush(vobjSelectedDate.colDateColor))
                        {
                            vgraphDraw.FillEllipse(brush, rectLocal);
                        }
                    }
                    else
                    {
                        using (Brush brush = new SolidBrush(vobjSelectedDate.colDateColor))
                        {
                            vgraphDraw.FillRectangle(brush, rectLocal);
                        }
                    }

                    if (vobjSelectedDate.colDateColor != Color.Empty)
                    {
                        using (Font bFont = new Font(this.Font, FontStyle.Regular))
                        {
                            // Digits default to white; they switch to black for entries flagged
                            // blnWhiteSquare or coloured colHighlight.
                            if (vobjSelectedDate.blnWhiteSquare || vobjSelectedDate.colDateColor == colHighlight)
                            {
                                colText = Color.Black;
                            }

                            using (Brush brush = new SolidBrush(colText))
                            {
                                // The day number is centred both horizontally and vertically
                                // inside the box.
                                StringFormat objDateCenter = new StringFormat();
                                objDateCenter.LineAlignment = StringAlignment.Center;
                                objDateCenter.Alignment = StringAlignment.Center;
                                vgraphDraw.DrawString(vobjSelectedDate.dtmDate.Day.ToString(), bFont, brush, rectLocal, objDateCenter);
                            }
                        }
                    }
                    if (vobjSelectedDate.colDateColor != Color.Empty)
                    {
                        // The outline uses the fill colour with a default one-pixel pen and traces
                        // the same circle or square as the fill.
                        using (Pen cPen = new Pen(vobjSelectedDate.colDateColor))
                        {
                            Rectangle rectLocalCircle = new Rectangle(vobjSelectedDate.Position.X, vobjSelectedDate.Position.Y, rectDayBox.Width, rectDayBox.Height);
                            if (vobjSelectedDate.blnSelected)
                            {
                                vgraphDraw.DrawEllipse(cPen, rectLocalCircle);
                            }
                            else
                            {
                                vgraphDraw.DrawRectangle(cPen, rectLocalCircle);
                            }
                        }
                    }
                }

            }
            catch (Exception e)
            {
                throw e;
            }
        }

        private bool DrawMonthBoxes(Graphics vgraphDraw)
        {
            bool blnReturn = true;

            try
            {
                // Only 12 and 6 are handled; for any other count no boxes are drawn but
                // blnPopulated is still set.
                switch (intNumberOfMonths)
                {
                    #region Twelve Months
                    // Columns sit at x = 1, W + 9, 2(W + 9) - 1 and 3(W + 9) - 2, where W is the
                    // month box width, and rows at y = 1, 187 and 374; W = 210 puts the four
                    // columns at 1, 219, 437 and 655. Headings take the year from SelectionStart.
                    case 12:
                        DrawMonthBox(1, 1, "January " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN, 1, "February " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 2 - 1, 1, "March " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 3 - 2, 1, "April " + SelectionStart.Year, vgraphDraw);

                        DrawMonthBox(1, intMONTH_ADJUSTMENT_ROW, "May " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN, intMONTH_ADJUSTMENT_ROW, "June " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 2 - 1, intMONTH_ADJUSTMENT_ROW, "July " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 3 - 2, intMONTH_ADJUSTMENT_ROW, "August " + SelectionStart.Year, vgraphDraw);

                        DrawMonthBox(1, 374, "September " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN, 374, "October " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 2 - 1, 374, "November " + SelectionStart.Year, vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 3 - 2, 374, "December " + SelectionStart.Year, vgraphDraw);
                        break;
                    #endregion
                    #region Six Months
                    case 6:
                        // Six-month headings come from GetMonthYearFromNumber, so counting on from
                        // intStartMonth past December rolls into the next year.
                        DrawMonthBox(1, 1, GetMonthYearFromNumber(intStartMonth), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN, 1, GetMonthYearFromNumber(intStartMonth + 1), vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 2 - 1, 1, GetMonthYearFromNumber(intStartMonth + 2), vgraphDraw);

                        DrawMonthBox(1, 9, GetMonthYearFromNumber(intStartMonth + 3), vgraphDraw);
                        DrawMonthBox(rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN, 9, GetMonthYearFromNumber(intStartMonth + 4), vgraphDraw);
                        DrawMonthBox((rectMonthBox.Width + intMONTH_ADJUSTMENT_COLUMN) * 2 - 1, 9, GetMonthYearFromNumber(intStartMonth + 5), vgraphDraw);
                        break;
                    #endregion
                }
                // Marks label creation as done, so later paints only redraw the boxes.
                blnPopulated = true;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        public string GetMonthYearFromNumber(int vintMonth)
        {
            string strYear;
            // Numbers 13 to 24 wrap into the following year; 14, for example, gives February with
            // dtmStartDate's year plus one.
            if (vintMonth > 12)
            {
                vintMonth = vintMonth - 12;
                strYear = (dtmStartDate.Year + 1).ToString();
            }
            else
            {
                strYear = dtmStartDate.Year.ToString();
            }
            // The month name follows CurrentCulture, so the headings and the label names built
            // from them change with the user's locale.
            return System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(vintMonth) + " " + strYear;
        }

        private void DrawMonthBox(int vintX, int vintY, string vstrMonth, Graphics vgraphDraw)
        {
            try
            {
                // The box is outlined and filled in the same colour, and the heading is then
                // centred in white over it.
                using (Pen cPen = new Pen(colMonthBox))
                {
                    var rect = new Rectangle(vintX, vintY, rectMonthBox.Width, rectMonthBox.Height);
                    vgraphDraw.DrawRectangle(cPen, rect);
                    using (Brush backBrush = new SolidBrush(colMonthBox))
                    {
                        vgraphDraw.FillRectangle(backBrush, rect);
                    }

                    using (Font bFont = new Font(this.Font, FontStyle.Regular))
                    {
                        TextRenderer.DrawText(vgraphDraw, vstrMonth, bFont, rect, Color.White, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                    }
                }

                // On the first pass only, any existing label whose name matches this heading is
                // disposed before a fresh one is added.
                if (!blnPopulated)
                {
                    foreach (Label lbl in Controls)
                    {
                        if (lbl.Name == "lbl" + vstrMonth)
                        {
                            lbl.Dispose();
                        }
                    }
                    DrawMonthLabel(vintX, vintY, vstrMonth);
                }
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        /// <summary>
        /// Draws a label to house the name of the month in bold text
        /// </summary>
        /// <param name="vintX"></param>
        /// <param name="vintY"></param>
        /// <param name="vstrMonth"></param>
        private void DrawMonthLabel(int vintX, int vintY, string vstrMonth)
        {
            try
            {
                // The label has a transparent background and no text of its own, matches the month
                // box in size and position, and is brought in front of the other child controls.
                Label lblMonth = new Label();

                Controls.Add(lblMonth);
                // Named "lbl" plus the heading text, which is how DrawMonthBox finds it on a first
                // pass.
                lblMonth.Name = "lbl" + vstrMonth;
                lblMonth.Width = rectMonthBox.Width;
                lblMonth.Height = rectMonthBox.Height;
                lblMonth.Location = new Point(vintX, vintY);
                lblMonth.BackColor = Color.Transparent;
                lblMonth.BringToFront();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        private void StartDayOfMonthAdjuster(DateTime vdtmDate, ref int rintRow, ref int rintCol)
        {
            int intDiff = 0;

            try
            {
                DateTime dtmStartOfMonth = new DateTime(vdtmDate.Year, vdtmDate.Month, 1);
                // DayOfWeek runs from Sunday = 0 to Saturday = 6, so with Monday-first columns a
                // Monday start adds 1 and a Wednesday start adds 3.
                intDiff = (int)dtmStartOfMonth.DayOfWeek;

                // In the three-year re-enrolment calendar a month that starts on Sunday is counted as weekday 7
                // rather than 0, which pushes the 1st to the last column. Other calendar types
                // keep 0.
                if (intDiff == 0 && enmCalendarType == CalendarType.ThreeYearReenrolment)
                {
                    intDiff = 7;
                }

                // Columns past 7 wrap into the next row: a day in column 6 of a month starting on
                // Wednesday becomes 9, which turns into column 2 of the following row.
                rintCol = rintCol + intDiff;
                if (rintCol > 7)
                {
                    rintCol = rintCol - 7;
                    rintRow++;
                }

                // A month starting on Monday is pushed down a row, but only when it is
                // intStartMonth.
                if (dtmStartOfMonth.DayOfWeek == DayOfWeek.Monday & vdtmDate.Month == intStartMonth)
                {
                    rintRow++;
                }

                // A month starting on Sunday is also pushed down a row. In the three-year type the
                // 1st gives row 1, column 0; the shift of 7 makes column 7, this line adds a row,
                // and after the decrements in SetPosition the 1st sits at (6, 1).
                if (dtmStartOfMonth.DayOfWeek == DayOfWeek.Sunday)
                {
                    rintRow++;
                }
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region Set control co-ords and size
        /// <summary>
        /// Set the X and Y co-ordinates for the calendar onscreen representation
        /// </summary>
        /// <param name="robjSelectedDate"></param>
        /// <returns></returns>
        private bool SetXYCoordinates(ref clsSelectedDates robjSelectedDate)
        {
            bool blnReturn = true;
            int intStartXFirstMonth = 0;
            // The first day row starts 61 pixels below the top of the control, and the first
            // column starts at x = 0.
            int intStartYFirstMonth = 61;
            int intXMonthAdjustment = 0;
            int intYMonthAdjustment = 0;

            try
            {
                // The per-month offset moves a cell into its month's block. With a 30 by 20 day
                // box, February in the twelve-month layout has offset x = 30 * 7 + 9 - 2 = 217, so
                // cell (4, 1) lands at x = 30 * 4 + 217 = 337 and y = 61 + 20 * 1 = 81.
                if (GetMonthAdjustment(robjSelectedDate.dtmDate, ref intXMonthAdjustment, ref intYMonthAdjustment))
                {
                    // Position is rewritten in place from grid cell to pixels, which is why
                    // SetPosition has to run again before the next paint.
                    robjSelectedDate.Position.X = intStartXFirstMonth + rectDayBox.Width * robjSelectedDate.Position.X + intXMonthAdjustment;
                    robjSelectedDate.Position.Y = intStartYFirstMonth + rectDayBox.Height * robjSelectedDate.Position.Y + intYMonthAdjustment;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Work out where onscreen the selected dates should be placed
        /// </summary>
        /// <param name="vdtmDate"></param>
        /// <param name="rintXMonthAdjustment"></param>
        /// <param name="rintYMonthAdjustment"></param>
        /// <returns></returns>
        private bool GetMonthAdjustment(DateTime vdtmDate, ref int rintXMonthAdjustment, ref int rintYMonthAdjustment)
        {
            bool blnReturn = true;

            try
            {
                // Returns true even when intNumberOfMonths matches neither case, and the offsets
                // then stay at the zeros passed in.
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
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        private void Get12MonthAdjustment(DateTime vdtmDate, ref int rintXMonthAdjustment, ref int rintYMonthAdjustment)
        {
            try
            {
                // Each calendar month has a fixed block: 1 to 4 on the top row, 5 to 8 at y = 187
                // and 9 to 12 at y = 374. The x offsets of the second to fourth columns subtract
                // 2, 4 and 7 pixels from multiples of seven day widths plus the column gap.
                switch (vdtmDate.Month)
                {
                    #region
                    case 1:
                        rintXMonthAdjustment = 0;
                        rintYMonthAdjustment = 0;
                        break;
                    case 2:
                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMONTH_ADJUSTMENT_COLUMN - 2;
                        rintYMonthAdjustment = 0;
                        break;
                    case 3:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + intMONTH_ADJUSTMENT_COLUMN) * 2 - 4;
                        rintYMonthAdjustment = 0;
                        break;
                    case 4:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + intMONTH_ADJUSTMENT_COLUMN) * 3 - 7;
                        rintYMonthAdjustment = 0;
                        break;
                    #endregion
                    #region
                    case 5:
                        rintXMonthAdjustment = 0;
                        rintYMonthAdjustment = intMONTH_ADJUSTMENT_ROW;
                        break;
                    case 6:
                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMONTH_ADJUSTMENT_COLUMN - 2;
                        rintYMonthAdjustment = intMONTH_ADJUSTMENT_ROW;
                        break;
                    case 7:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + intMONTH_ADJUSTMENT_COLUMN) * 2 - 4;
                        rintYMonthAdjustment = intMONTH_ADJUSTMENT_ROW;
                        break;
                    case 8:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + intMONTH_ADJUSTMENT_COLUMN) * 3 - 7;
                        rintYMonthAdjustment = intMONTH_ADJUSTMENT_ROW;
                        break;
                    #endregion
                    #region

                    case 9:
                        rintXMonthAdjustment = 0;
                        rintYMonthAdjustment = 374;
                        break;
                    case 10:
                        rintXMonthAdjustment = (rectDayBox.Width * 7) + intMONTH_ADJUSTMENT_COLUMN - 2;
                        rintYMonthAdjustment = 374;
                        break;
                    case 11:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + intMONTH_ADJUSTMENT_COLUMN) * 2 - 4;
                        rintYMonthAdjustment = 374;
                        break;
                    case 12:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + intMONTH_ADJUSTMENT_COLUMN) * 3 - 7;
                        rintYMonthAdjustment = 374;
                        break;
                        #endregion
                }
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        private void Get6MonthAdjustment(DateTime vdtmDate, ref int rintXMonthAdjustment, ref int rintYMonthAdjustment)
        {
            try
            {
                // The block index is the month counted from intStartMonth plus
                // intStartMonthAdjustment; with both at 1, March gives 3 - 1 + 1 = 3, the third
                // block of the top row. Indexes outside 1 to 6, such as 7 for July, leave the
                // offsets untouched.
                switch (vdtmDate.Month - intStartMonth + intStartMonthAdjustment)
                {
                    #region
                    case 1:
                        rintXMonthAdjustment = 0;
                        rintYMonthAdjustment = 0;
                        break;
                    case 2:
                        // The literals 9 and 187 in this method are the same values as
                        // intMONTH_ADJUSTMENT_COLUMN and intMONTH_ADJUSTMENT_ROW.
                        rintXMonthAdjustment = (rectDayBox.Width * 7) + 9 - 2;
                        rintYMonthAdjustment = 0;
                        break;
                    case 3:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + 9) * 2 - 4;
                        rintYMonthAdjustment = 0;
                        break;
                    #endregion
                    #region
                    case 4:
                        rintXMonthAdjustment = 0;
                        rintYMonthAdjustment = 187;
                        break;
                    case 5:
                        rintXMonthAdjustment = (rectDayBox.Width * 7) + 9 - 2;
                        rintYMonthAdjustment = 187;
                        break;
                    case 6:
                        rintXMonthAdjustment = (rectDayBox.Width * 7 + 9) * 2 - 4;
                        rintYMonthAdjustment = 187;
                        break;
                    #endregion
                }
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        private void InitializeLists()
        {
            try
            {
                // Each of the seven per-frequency lists starts empty, so none of them is null once
                // the constructor finishes.
                lstDatesWithOnePayFrequency = new List<DateTime>();
                lstDatesWithTwoPayFrequency = new List<DateTime>();
                lstDatesWithThreePayFrequency = new List<DateTime>();
                lstDatesWithFourPayFrequency = new List<DateTime>();
                lstDatesWithFivePayFrequency = new List<DateTime>();
                lstDatesWithSixPayFrequency = new List<DateTime>();
                lstDatesWithSevenPayFrequency = new List<DateTime>();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        private void SetFontSizeMultiplier(float vdblNewFontSize)
        {
            // A zero size keeps the scale at 1 instead of shrinking every day box to nothing; any
            // other size is divided by 8.25, so 11 gives about 1.33.
            if (vdblNewFontSize == 0)
            {
                dblFontSizeMultiplier = 1;
            }
            else
            {
                dblFontSizeMultiplier = vdblNewFontSize / dblORIGINAL_SIZE;
            }
        }
        #endregion

        private void SetDefaults()
        {
            try
            {
                // Hides the native today circle and today line.
                ShowTodayCircle = false;
                ShowToday = false;

                // The absence calendar shows a 4 by 3 grid of twelve months with up to 365 selected days.
                // The three-year re-enrolment calendar shows a 3 by 2 grid of six months with a single selected
                // day.
                switch (enmCalendarType)
                {
                    // The absence type also resets intStartMonth to January; the three-year type
                    // leaves intStartMonth as it was.
                    case CalendarType.Absence:
                        CalendarDimensions = new Size(4, 3);
                        MaxSelectionCount = 365;
                        intStartMonth = 1;
                        intNumberOfMonths = 12;
                        break;
                    case CalendarType.ThreeYearReenrolment:
                        MaxSelectionCount = 1;
                        CalendarDimensions = new Size(3, 2);
                        intNumberOfMonths = 6;
                        break;
                }
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        private void SetDayBoxSize()
        {
            #region Local Variables
            int intFirstReasonabaleDay = 0;
            int intLastReasonabaleDay = this.Height;
            int intWidth = 0;
            int intHeight = 0;
            #endregion

            try
            {

                // Scans down the left edge at x = 1 from the top until the hit test reports a day
                // of this month or the previous one, which gives the top of the first day row.
                while (this.HitTest(1, intFirstReasonabaleDay).HitArea != MonthCalendar.HitArea.Date && this.HitTest(1, intFirstReasonabaleDay).HitArea != MonthCalendar.HitArea.PrevMonthDate)
                {
                    intFirstReasonabaleDay++;
                }

                // Scans up from the bottom edge in the same way to find the last day row,
                // accepting days of the next month.
                while (this.HitTest(1, intLastReasonabaleDay).HitArea != MonthCalendar.HitArea.Date && this.HitTest(1, intLastReasonabaleDay).HitArea != MonthCalendar.HitArea.NextMonthDate)
                {
                    intLastReasonabaleDay--;
                }

                rectDayBox = new Rectangle();
                // Each cell is a seventh of the control width and a sixth of the measured day
                // span. A width of 210 and a span of 120 give 30 by 20, which the default
                // multiplier of about 1.0909 scales and truncates to 32 by 21.
                intWidth = this.Width / 7;
                intHeight = (intLastReasonabaleDay - intFirstReasonabaleDay) / 6;

                intWidth = (int)(intWidth * dblFontSizeMultiplier);
                intHeight = (int)(intHeight * dblFontSizeMultiplier);

                rectDayBox.Size = new Size(intWidth, intHeight);
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        #region Generated Code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The container built in InitializeComponent is disposed only on an explicit Dispose
            // call, where disposing is true.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }
        #endregion
        #endregion 
    }

    /// <summary>
    /// Holds one process-wide string in a static auto-property; it starts null and keeps whatever
    /// value was last assigned.
    /// </summary>
    public static class clsGlobal
    {
        public static string strCurrentUserDisplayName { get; set; }
    }
}
