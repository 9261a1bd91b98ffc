/*
 * Drives a pair of WinForms controls, a no-postponement checkbox and a date picker, that show an
 * auto-enrolment postponement date for an employee. Two entry points fill them: the insert path
 * works from a company row and a join date, and the update path from a stored employee row. Both
 * build a window that starts on a derived date and ends one day short of three months later. Each
 * path widens the picker's range, picks a value inside the window, then clamps MinDate and MaxDate
 * to it. A no-postponement state is shown by ticking the checkbox and blanking the picker, and
 * range warnings are appended to the caller's message list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DORVAVO.Datasets.Standard;
using BRASAVEL;
using DATA = DORVAVO.Datasets.Standard.dstEmployee;
using GalneRen.Generic.Constants;
using GalneRen.Payroll;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.Enums;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;

namespace NORMEVEX
{
    public class clsDateTimePicker
    {
        /// <summary>
        /// The display methods act on this checkbox and on the picker below through their
        /// properties, so both must be assigned before those methods run.
        /// </summary>
        private CheckBox _cbNoPostponement;
        public CheckBox cbNoPostponement
        {
            get
            {
                return _cbNoPostponement;
            }
            set
            {
                this._cbNoPostponement = value;
            }
        }

        private DateTimePicker _dtpControl;
        public DateTimePicker dtpControl
        {
            get
            {
                return _dtpControl;
            }
            set
            {
                this._dtpControl = value;
            }
        }

        #region Public Methods

        public void EnableControls()
        {
            this.cbNoPostponement.Enabled = true;
            this.dtpControl.Enabled = true;
            // A short date pattern, as set by the operating system. By default, this is of the form m/d/yyyy for en-US.
            this.dtpControl.Format = DateTimePickerFormat.Short;
        }

        /// <summary>
        /// Ticks the checkbox and blanks the picker; the picker keeps its Value, and only its text
        /// is hidden.
        /// </summary>
        public void EnableControlsForNoPostponement()
        {
            this.cbNoPostponement.Enabled = true;
            this.cbNoPostponement.Checked = true;
            this.dtpControl.Enabled = false;
            this.dtpControl.Format = DateTimePickerFormat.Custom;
            // A custom format of a single space makes the picker draw no date text while it stays
            // disabled.
            this.dtpControl.CustomFormat = " ";
        }

        /// <summary>
        /// Gives the same blank picker as the no-postponement state, but leaves the checkbox's tick
        /// as it was and locks the checkbox too, so the user can change neither control.
        /// </summary>
        public void DisableControls()
        {
            this.cbNoPostponement.Enabled = false;
            this.dtpControl.Enabled = false;
            this.dtpControl.Format = DateTimePickerFormat.Custom;
            this.dtpControl.CustomFormat = " ";
        }

        // Used to populate a Date Time Picker when inserting new employees
        public bool PopulateInsertEmployeePostponementDateTimePicker
            ( /* Out */   ref clsDateTimePicker        rdtpControl
            , /* In */    int                         vintPKCompany
            , /* In */    DateTime                    vdtmJoinDate
            , /* In */    PayFrequency                venmPayFrequency
            , /* Out */   ref AutoEnrolmentPostponementType    renmAutoEnrolmentPostponementType
            , /* Out */   ref List<clsBLLMessage>     rlsBLLMessages )
        {
            bool blnReturn = true;
            DateTime dtmPostponementStart = new DateTime();
            DateTime dtmPostponementEnd = new DateTime();
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            bool blnPostponementThreeMonthsBeforeTaxYearStart = false;

            try
            {
                // Get the company start date and the date joined
                // Select the later, to determine the staging date.
                blnReturn = GetPostponementPeriodStart(vintPKCompany, vdtmJoinDate, ref dtmPostponementStart, ref dtCompany, ref rlsBLLMessages);

                // If the start date of the postponement period is less than three months before the tax year start clear the date time picker and stipulate do not postpone
                if (dtmPostponementStart < clsConstTaxYear.clsDates.dtmTaxYearStart.AddMonths(-3))
                {
                    DisableControls();
                    blnPostponementThreeMonthsBeforeTaxYearStart = true;
                    SetNoPostponement(dtCompany, vdtmJoinDate, blnPostponementThreeMonthsBeforeTaxYearStart, ref renmAutoEnrolmentPostponementType);
                }
                else
                {
                    EnableControls();
                    // A start not later than the default column value is treated as a missing join
                    // date, and the controls stay enabled with nothing selected.
                    if (dtmPostponementStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        blnPostponementThreeMonthsBeforeTaxYearStart = false;
                        // Widening the range first lets SelectPostponementDate assign a Value
                        // outside any range left by an earlier call without an out-of-range error.
                        ResetMinAndMaxDates();

                        // Add three months and take off one day
                        dtmPostponementEnd = dtmPostponementStart.AddMonths(3);
                        // The window end is one day short of three months: a start of 15 January
                        // gives 14 April, and 31 January gives 29 April because AddMonths clamps
                        // to 30 April.
                        dtmPostponementEnd = dtmPostponementEnd.AddDays(-1);

                        blnReturn = SelectPostponementDate(vintPKCompany, dtmPostponementStart, vdtmJoinDate, venmPayFrequency, dtCompany, ref rlsBLLMessages);

                        // Runs after a value is chosen because the clamp is skipped while the
                        // picker's value is not later than the default column value;
                        // SetNoPostponement runs last and can still switch to the no-postponement
                        // display.
                        RestrictCalendarDateSelection(this, dtmPostponementStart, dtmPostponementEnd);

                        SetNoPostponement(dtCompany, vdtmJoinDate, blnPostponementThreeMonthsBeforeTaxYearStart, ref renmAutoEnrolmentPostponementType);
                    }
                    else
                    {
                        objBLLMessage.MessageDescription = "Employee join date is NULL!";
                    }
                }

            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw (ex);
            }

            return blnReturn;
        }

        private void SetNoPostponement(dstCompany.tblCompanyDataTable vdtCompany, DateTime vdtmJoinDate, bool blnPostponementThreeMonthsBeforeTaxYearStart, ref AutoEnrolmentPostponementType renmAutoEnrolmentPostponementType)
        {
            // A join on or before the company's duty start is the staging case, otherwise the new
            // starter case; the postponement type is written only when postponement applies, so in
            // the other branches the caller's value is kept.
            if (vdtCompany[0].dtmDutyStart >= vdtmJoinDate)
            {
                // Staging postponement also gives way when the window falls before the tax-year
                // cut-off, and then the checkbox is ticked and enabled.
                if (!vdtCompany[0].blnPostponeAssessonStaging || blnPostponementThreeMonthsBeforeTaxYearStart)
                {
                    EnableControlsForNoPostponement();
                }
                else
                {
                    renmAutoEnrolmentPostponementType = AutoEnrolmentPostponementType.StagingPostponement;
                }
            }
            else
            {
                if (!vdtCompany[0].blnPostponeNewEmployees)
                {
                    EnableControlsForNoPostponement();
                }
                else
                {
                    renmAutoEnrolmentPostponementType = AutoEnrolmentPostponementType.StarterPostponement;
                    // Starter postponement enables both controls and clears the checkbox so the
                    // picker's date is shown.
                    EnableControls();
                    this.cbNoPostponement.Checked = false;
                }
            }
        }

        // Gets the appropriate start date of the postponement period
        private bool GetPostponementPeriodStart
            ( /* In */    int                         vintPKCompany
            , /* In */    DateTime                    vdtmJoinDate
            , /* Out */   ref DateTime                vdtmPostponementStartDate
            , /* Out */   ref dstCompany.tblCompanyDataTable   rdtCompany
            , /* Out */   ref List<clsBLLMessage>     rlsBLLMessages )
        {
            bool blnReturn = true;
            clsCompany objCompany = new clsCompany();
            clsBLLMessage objBLLMessage = new clsBLLMessage();

            try
            {
                // Get the company start date - use this if is it later than the registration date
                blnReturn = objCompany.GetCompanyRow(vintPKCompany, ref rdtCompany);

                if( blnReturn )
                {
                    if (rdtCompany[0].dtmDutyStart >= vdtmJoinDate)
                    {
                        vdtmPostponementStartDate = rdtCompany[0].dtmDutyStart;
                    }
                    else
                    {
                        vdtmPostponementStartDate = vdtmJoinDate; // Use the employee join date if it is later than the company staging date
                    }
                }
                else
                {
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    objBLLMessage.MessageDescription = "No rows returned for company";

                    rlsBLLMessages.Add(objBLLMessage);
                }
            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw (ex);
            }

            return blnReturn;
        }

        // Used to populate a Date Time Picker when updating employees
        public bool PopulateEmployeePostponementDateTimePicker
            ( /* Out */   ref clsDateTimePicker                   rdtpControl
            , /* In */    DATA.tblEmployeeRow                     vdrEmployee
            , /* Out */   ref AutoEnrolmentPostponementType       renmAutoEnrolmentPostponementType
            , /* Out */   ref List<clsBLLMessage>                 rlsBLLMessages
            , /* In */    bool                                    vblnNewEmployee = false )
        {
            bool blnReturn = true;
            clsEmployee objEmployee = new clsEmployee();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            DateTime dtmStartOfPeriod = new DateTime();
            DateTime dtmEndOfPeriod = new DateTime();

            try
            {
                // Enabling first restores the short format, so a picker blanked by an earlier call
                // shows a date again unless a branch below blanks it.
                EnableControls();

                // The postponement type is worked out from the employee row and returned through
                // the ref argument whichever branch follows.
                blnReturn = objEmployee.GetPostponementType(vdrEmployee, ref renmAutoEnrolmentPostponementType);

                // A stored no-postponement flag overrides any type and leaves the picker blank.
                if (vdrEmployee.blnNoPostponement)
                {
                    EnableControlsForNoPostponement();
                }
                else
                {
                    // Type None locks both controls without changing the checkbox's tick.
                    if (renmAutoEnrolmentPostponementType == AutoEnrolmentPostponementType.None)
                    {
                        // Clear the date time picker and stipulate do not postpone
                        DisableControls();
                    }
                    else
                    {
                        ResetMinAndMaxDates();

                        blnReturn = objEmployee.GetPostponementStartDate(vdrEmployee, renmAutoEnrolmentPostponementType, ref dtmStartOfPeriod);

                        // Uses the same three-month window as the insert path, here measured from
                        // the start date stored for this postponement type.
                        dtmEndOfPeriod = dtmStartOfPeriod.AddMonths(3);
                        dtmEndOfPeriod = dtmEndOfPeriod.AddDays(-1);

                        if (vblnNewEmployee)
                        {
                            // A new employee's stored postponement date is defaulted to the window
                            // end, so for staging and starter types it passes the range check that
                            // follows.
                            vdrEmployee.dtmWorkerPostponeDate = dtmEndOfPeriod;
                        }

                        // Picks the displayed value from the row; a false result means the stored
                        // date was outside the window and has been replaced by the window start.
                        blnReturn = SelectPostponementDate(vdrEmployee, dtmStartOfPeriod, dtmEndOfPeriod, renmAutoEnrolmentPostponementType, ref rlsBLLMessages);

                        RestrictCalendarDateSelection(this, dtmStartOfPeriod, dtmEndOfPeriod);
                    }
                }
            }
            catch( SqlException ex )
            {
                blnReturn = false;
                throw ex;
            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        public bool SelectDBTransitionalPeriod
            ( /* In */    DateTime             vdtmStagingDate
            , /* In */    DateTime             vdtmDBTransitionalEndDate )
        {
            bool blnReturn = true;

            try
            {
                EnableControls();
                // MinDate is assigned before MaxDate without widening first, so this order relies
                // on the picker's existing maximum being at least the staging date.
                dtpControl.MinDate = vdtmStagingDate;
                dtpControl.MaxDate = vdtmDBTransitionalEndDate;
                // The transitional end date is both the upper limit and the preselected value.
                dtpControl.Value = vdtmDBTransitionalEndDate;
            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        private void ResetMinAndMaxDates()
        {
            // Opens the picker to its full supported range so later Value, MinDate and MaxDate
            // assignments cannot clash with limits left by a previous call.
            dtpControl.MinDate = DateTimePicker.MinimumDateTime;
            dtpControl.MaxDate = DateTimePicker.MaximumDateTime;
        }

        private bool SelectPostponementDate
            ( /* In */    int                     vintPKCompany
            , /* In */    DateTime                vdtmPostponementStartDate
			, /* In */	DateTime			    dtmJoinDate
            , /* In */    PayFrequency            venmPayFrequency
            , /* In */    dstCompany.tblCompanyDataTable    vdtCompany
            , /* Out */   ref List<clsBLLMessage> rlsBLLMessages )
        {
            bool blnReturn = true;
            bool blnPostponeAssessmentStagingDate = false;
            bool blnUseDefinedDate = false;
            DateTime dtmDefinedDate = new DateTime();
            clsEmployee objEmployee = new clsEmployee();

            try
            {
                // Check wether it is an existing employee or not.
                if (vdtCompany[0].blnPostponeNewEmployees && dtmJoinDate > vdtCompany[0].dtmDutyStart)
                {
                    blnPostponeAssessmentStagingDate = false;
                }
                else if (vdtCompany[0].blnPostponeAssessonStaging)
                {
                    blnPostponeAssessmentStagingDate = true;
                }

                // Each case has its own company flag that says whether a set date replaces the
                // derived one.
                if (blnPostponeAssessmentStagingDate) // Determine whether the postponement is for staging date, or if a new job holder.
                {
                    blnUseDefinedDate = vdtCompany[0].blnDefineOwnPostponementOnStaging;
                }
                else
                {
                    blnUseDefinedDate = vdtCompany[0].blnWholeMonthPostponementOnNewEmp;
                }

                // Use the defined date from the company, or derive them.
                if ((!blnPostponeAssessmentStagingDate && vdtCompany[0].blnPostponeNewEmployees) || (blnPostponeAssessmentStagingDate && vdtCompany[0].blnPostponeAssessonStaging)) // if we are either postponing because of new job dates or because we are postponing through assessment / staging dates
                {
                    if (blnUseDefinedDate)
                    {
                        if (blnPostponeAssessmentStagingDate)
                        {
                            // Staging uses the company's own delay date as given.
                            dtmDefinedDate = vdtCompany[0].dtmDelayAssessmentDate;
                        }
                        else
                        {
                            // add x months +(1) to y (start of derived date), take one day off the end date
                            dtmDefinedDate = vdtmPostponementStartDate.AddMonths((int)vdtCompany[0].lngPostponeAllNewEmps + 1).AddDays(-1);
                        }
                        
                    }
                    else
                    {
                        if (blnPostponeAssessmentStagingDate)
                        {
                            // derive the dutystart
                            blnReturn = objEmployee.GetDerivedStagingPostponementEndDate(venmPayFrequency, vdtCompany, ref dtmDefinedDate);
                        }
                        else
                        {
                            // derive the new employee date
                            blnReturn = objEmployee.GetDerivedNewEmployeePostponementEndDate(venmPayFrequency, vdtCompany, vdtmPostponementStartDate, ref dtmDefinedDate);
                        }

                    }

                    // Check if the Defined date range
                    if (dtmDefinedDate >= vdtmPostponementStartDate && dtmDefinedDate < vdtmPostponementStartDate.AddMonths(3))
                    {
                        this.dtpControl.Value = dtmDefinedDate;
                    }
                    else
                    {
                        this.dtpControl.Value = vdtmPostponementStartDate.AddMonths(3).AddDays(-1);
                    }
                }
                else
                {
                    // This branch is reached when starter rules apply and the company does not
                    // postpone new employees, so the no-postponement display is shown.
                    if (blnPostponeAssessmentStagingDate && !vdtCompany[0].blnPostponeAssessonStaging)
                    {
                        EnableControlsForNoPostponement();
                    }
                    else if (!blnPostponeAssessmentStagingDate && !vdtCompany[0].blnPostponeNewEmployees)
                    {
                        EnableControlsForNoPostponement();
                    }
                    else
                    {
                        DisableControls();
                    }
                }
            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw (ex);
            }

            return blnReturn;
        }

        private bool SelectPostponementDate(DATA.tblEmployeeRow vdrEmployee, DateTime vdtmStart, DateTime vdtmEnd, AutoEnrolmentPostponementType venmPostponementType, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnReturn = true;

            // Staging and starter postponements read the worker postponement date, eligible
            // jobholder postponements read their own date, and any other type changes nothing and
            // returns true.
            if (venmPostponementType == AutoEnrolmentPostponementType.StagingPostponement ||
                venmPostponementType == AutoEnrolmentPostponementType.StarterPostponement)
            {
                if (IsPostponementDateInAllowedRange(vdrEmployee.dtmWorkerPostponeDate, vdtmStart, vdtmEnd, ref rlsBLLMessages))
                {
                    // A stored date one day before the window start marks no postponement, shown
                    // with the checkbox ticked and the picker blank.
                    if (vdrEmployee.dtmWorkerPostponeDate == vdtmStart.AddDays(-1))
                        EnableControlsForNoPostponement();
                    else
                    {
                        cbNoPostponement.Checked = (bool)vdrEmployee.blnNoPostponement;
                        dtpControl.Value = vdrEmployee.dtmWorkerPostponeDate;
                    }

                    blnReturn = true;
                }
                else
                {
                    cbNoPostponement.Checked = (bool)vdrEmployee.blnNoPostponement;
                    // An out-of-range stored date is replaced on screen by the window start; the
                    // warning saying so was already added by the range check.
                    dtpControl.Value = vdtmStart;

                    blnReturn = false;
                }
            }
            else if (venmPostponementType == AutoEnrolmentPostponementType.EligibleJobholderPostponement)
            {
                if (this.IsPostponementDateInAllowedRange(vdrEmployee.dtmEJPostponementDate, vdtmStart, vdtmEnd, ref rlsBLLMessages))
                {
                    cbNoPostponement.Checked = (bool)vdrEmployee.blnNoPostponement;
                    dtpControl.Value = vdrEmployee.dtmEJPostponementDate;

                    blnReturn = true;
                }
                else
                {
                    cbNoPostponement.Checked = (bool)vdrEmployee.blnNoPostponement;
                    dtpControl.Value = vdtmStart;

                    blnReturn = false;
                }
            }

            return blnReturn;
        }

        private bool IsPostponementDateInAllowedRange(DateTime vdtmPostponementEndDate, DateTime vdtmStart, DateTime vdtmEnd, ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool blnReturn = true;

            // An unset date, at or below the default column value, passes without a message.
            if (vdtmPostponementEndDate <= clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {

            }
            else if (vdtmPostponementEndDate < (vdtmStart.AddDays(-1)) || vdtmPostponementEndDate > vdtmEnd)
            {
                clsBLLMessage objBLLMessage = new clsBLLMessage();
                objBLLMessage.MessageTitle = "Postponement Date Out of Range";
                objBLLMessage.MessageDescription = "This employees postponement date is out of the acceptable range. The date has been changed to the first day of the postponement period. Please ensure that you select the required date.";
                objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                objBLLMessage.MessageLocation = "clsDateTimePicker";

                rlsBLLMessages.Add(objBLLMessage);

                blnReturn = false;
            }

            return blnReturn;
        }

        // A method to restrict the calendar view using max and min date properties
        public bool RestrictCalendarDateSelection
            ( /* In */    clsDateTimePicker       vobjControl
            , /* In */    DateTime                dtmStartOfPeriod
            , /* In */    DateTime                dtmEndOfPeriod )
        {
            bool blnReturn = true;

            try
            {
                // Acts on the control passed in, which need not be this one; while its value is
                // not later than the default column value, the limits are left alone.
                if (vobjControl.dtpControl.Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // The picker rejects a MinDate above its existing MaxDate, which is why
                    // callers widen the range before calling this.
                    vobjControl.dtpControl.MinDate = dtmStartOfPeriod;
                    vobjControl.dtpControl.MaxDate = dtmEndOfPeriod;
                }
            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw (ex);
            }

            return blnReturn;
        }

        // A method to restrict the calendar view using max and min date properties
        public bool RestrictCalendarDateSelectionAndSelectDate
            ( /* In */    clsDateTimePicker       vobjControl
            , /* In */    DateTime                dtmStartOfPeriod
            , /* In */    DateTime                dtmEndOfPeriod
            , /* In */    DateTime                dtmSelectedDate )
        {
            bool blnReturn = true;

            try
            {
                // The selected date must lie inside the inclusive period; otherwise false comes
                // back and the control is not touched.
                if (dtmSelectedDate >= dtmStartOfPeriod && dtmSelectedDate <= dtmEndOfPeriod)
                {
                    // EnableControls acts on this instance's controls, while the range and value
                    // below go to the control passed in.
                    EnableControls();

                    vobjControl.dtpControl.MinDate = dtmStartOfPeriod;
                    vobjControl.dtpControl.MaxDate = dtmEndOfPeriod;
                    vobjControl.dtpControl.Value = dtmSelectedDate;
                }
                else
                    blnReturn = false;
            }
            catch( Exception ex )
            {
                blnReturn = false;
                throw (ex);
            }

            return blnReturn;
        }

        #endregion
    }
}
