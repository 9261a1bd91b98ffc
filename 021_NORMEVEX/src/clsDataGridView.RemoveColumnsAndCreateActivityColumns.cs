/*
 * Prepares strongly typed DataTables for display by removing columns and adding string columns of
 * readable text. The Remove methods drop fixed sets of columns from activity, auto-enrolment and
 * contribution tables. Each Create method adds one string column and then fills it for every row
 * already in the table, from an enum-conversion call, a date comparison or a subtraction of
 * counts. Each Create method must run after the table is filled and at most once per table,
 * because it adds its column by a fixed name. A separate helper appends a placeholder contact row
 * that the contact-type column can later label.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;

using GalneRen.WorkManagement.EnumConversion;
using GalneRen.AutoEnrolment.EnumConversion;
using GalneRen.Pensions.EnumConversion;
using GalneRen.Payroll.EnumConversion;

using GalneRen.Generic;
using GalneRen.Generic.Enums;
using GalneRen.Generic.Constants;

using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using ContactType = GalneRen.Generic.Enums.ContactType;
using AmountType = GalneRen.Generic.Enums.AmountType;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        /// <summary>
        /// Appends one placeholder contact row whose only meaningful value is the given contact
        /// type. Every key is -1 and every text field is empty. Because rdtCompanyContacts is
        /// passed by ref, the caller's table variable is the one updated.
        /// </summary>
        private void AddContactTypeRow(ContactType venmContactType, ref dstxCompanyContacts.vwCompanyContactsDataTable rdtCompanyContacts)
        {
            // NewRow gives a detached row with this table's schema and column defaults; it only
            // becomes part of the table at Rows.Add below.
            dstxCompanyContacts.vwCompanyContactsRow drwNew = (dstxCompanyContacts.vwCompanyContactsRow)rdtCompanyContacts.NewRow();
            // Clears every unique and foreign-key constraint on the whole table, not just for this
            // row, and they stay cleared after the method returns. This lets the -1 keys be added,
            // even by repeated calls, without a key check rejecting the row.
            rdtCompanyContacts.Constraints.Clear();
            // -1 is used for all three keys so the row cannot match a real person, company or
            // contact-type record, which have positive keys.
            drwNew.lngPKPerson = -1;
            drwNew.lngFKCompany = -1;
            drwNew.lngPKContactType = -1;
            // Each text field gets an explicit empty string, so none of these columns holds DBNull
            // when the row is later read through typed properties; columns not set here keep their
            // defaults.
            drwNew.strForenames = "";
            drwNew.strMobileNumber = "";
            drwNew.strSurname = "";
            drwNew.strTelephoneNumber = "";
            drwNew.strWorkEmailAddress = "";
            // The enum is stored as its int value. CreateContactTypeColumn turns it into text only
            // when it is above zero, so a value of zero or below shows as the "not linked"
            // message.
            drwNew.lngenmContactType = (int)venmContactType;
            rdtCompanyContacts.Rows.Add(drwNew);

        }

        /// <summary>
        /// Removes the assignment, owner, type-name, actual start, end and duration, action and
        /// description columns. Each removal is guarded, so the method tolerates a table on which a
        /// typed column accessor yields null.
        /// </summary>
        private void RemoveColumnsFromActivityManagementDataTable(dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {
            // DataColumnCollection.Remove throws ArgumentException for a column that is not in the
            // table, so each null check keeps an absent column from stopping the remaining
            // removals.
            if (dtActivityKeyFields.lngFKAssignedToColumn != null)
            {
                // Removal by column object and removal by name, used on the following lines, have
                // the same effect. The object form throws if that exact column is not in this
                // table's collection.
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.lngFKAssignedToColumn);
            }
            if (dtActivityKeyFields.strOwnerColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.strOwnerColumn.ColumnName);
            }
            if (dtActivityKeyFields.strActivityTypeNameColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.strActivityTypeNameColumn.ColumnName);
            }
            if (dtActivityKeyFields.dtmActualStartColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.dtmActualStartColumn.ColumnName);
            }
            if (dtActivityKeyFields.dtmActualEndColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.dtmActualEndColumn.ColumnName);
            }
            if (dtActivityKeyFields.dblActualDurationColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.dblActualDurationColumn.ColumnName);
            }
            if (dtActivityKeyFields.lngenmActionColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.lngenmActionColumn.ColumnName);
            }
            if (dtActivityKeyFields.strDescriptionColumn != null)
            {
                dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.strDescriptionColumn.ColumnName);
            }
        }

        /// <summary>
        /// Unlike the general activity version, this one keeps the assigned-to and action columns
        /// and also drops "RowNum". It has no guards, so any missing column throws
        /// ArgumentException and the columns after it stay in place.
        /// </summary>
        private void RemoveColumnsFromPayrollUserActivityManagementDataTable(dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {
            dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.strOwnerColumn.ColumnName);
            dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.strActivityTypeNameColumn.ColumnName);
            dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.dtmActualStartColumn.ColumnName);
            dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.dtmActualEndColumn.ColumnName);
            dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.dblActualDurationColumn.ColumnName);
            dtActivityKeyFields.Columns.Remove(dtActivityKeyFields.strDescriptionColumn.ColumnName);
            // "RowNum" has no typed accessor and is removed by its literal name, so the table must
            // contain a column with exactly that name.
            dtActivityKeyFields.Columns.Remove("RowNum");
        }

        private void RemoveColumnsFromCompanyAutoEnrolmentStatusDataTable(dstxCompanyAutoEnrolmentStatus2.vwCompanyAutoEnrolmentStatus2DataTable dtCompanyAutoEnrolmentStatus)
        {
            
        }

        /// <summary>
        /// An overload of the preceding method name that is selected by the employee summary table
        /// type; it only drops the "RowNum" column.
        /// </summary>
        private void RemoveColumnsFromCompanyAutoEnrolmentStatusDataTable(dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable dtEmployeeAutoEnrolmentSummary)
        {
            dtEmployeeAutoEnrolmentSummary.Columns.Remove("RowNum");
        }

        /// <summary>
        /// Drops the employee's name and staff-number columns, plus the modified, letter-status and
        /// pertinent-date columns, from an employee activity table. This leaves the activity data
        /// for display. CreateLetterActionColumn reads lngenmLetterStatus, so it has to run before
        /// this removal on the same table.
        /// </summary>
        private void RemoveColumnsFromEmployeeAutoEnrolmentActivityDataTable(dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeAutoEnrolmentActivity)
        {
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.strForenamesColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.strStaffNoColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.strSurnameColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.dtmModifiedColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.lngenmLetterStatusColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.dtmPertinentDateColumn.ColumnName);
        }
        
        /// <summary>
        /// Employee-level view of contribution data: drops the name and staff-number columns along
        /// with the percentage flags, the AE pension flag and the AVC value columns. Unlike the
        /// company-level version, it keeps strPayFrequency and RowNum.
        /// </summary>
        private void RemoveColumnsFromEmployeeAutoEnrolmentContributionsSummaryDataTable(dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable dtEmployeeAutoEnrolmentContributionSummary)
        {
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.strForenamesColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.strStaffNoColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.strSurnameColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnEmployeePercentageColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnEmployerPercentageColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnAEPensionColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnEeAVCPercentageColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.dblEEPerAVCValueColumn.ColumnName);
        }

        /// <summary>
        /// Company-level view of the same contribution table: keeps the name and staff-number
        /// columns but drops pay frequency, the percentage and pension flags, the AVC value and
        /// "RowNum".
        /// </summary>
        private void RemoveColumnsFromCompanyAutoEnrolmentContributionsSummaryDataTable(dstxEmployeeAutoEnrolmentContributionSummary.vwEmployeeAutoEnrolmentContributionSummaryDataTable dtEmployeeAutoEnrolmentContributionSummary)
        {
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.strPayFrequencyColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnEmployeePercentageColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnEmployerPercentageColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnAEPensionColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.blnEeAVCPercentageColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove(dtEmployeeAutoEnrolmentContributionSummary.dblEEPerAVCValueColumn.ColumnName);
            dtEmployeeAutoEnrolmentContributionSummary.Columns.Remove("RowNum");
        }

        /// <summary>
        /// Company-level activity view: keeps the name and staff-number columns that the employee
        /// version drops, and removes the modified date, pertinent date, letter status and
        /// "RowNum". As before, a letter-action column must be built before lngenmLetterStatus is
        /// removed here.
        /// </summary>
        private void RemoveColumnsFromCompanyAutoEnrolmentActivityDataTable(dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeAutoEnrolmentActivity)
        {
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.dtmModifiedColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.dtmPertinentDateColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove(dtEmployeeAutoEnrolmentActivity.lngenmLetterStatusColumn.ColumnName);
            dtEmployeeAutoEnrolmentActivity.Columns.Remove("RowNum");
        }

        private void RemoveColumnsFromCLUActivityTypeDataTable(dstLUActivityType.tblLUActivityTypeDataTable dtLUActivityType)
        {
            
        }
    
        /// <summary>
        /// Adds a "Progress" text column and sets it on each row from the row's lngenmProgress code
        /// via the work-management enum conversion. It either returns true or lets an exception
        /// reach the caller.
        /// </summary>
        private bool CreateActivityProgressColumn(dstxActivities.vwActivitiesDataTable dtActivityKeyFields, string strColumnName)
        {
            bool blnSuccess = true;
            // A new converter is created on every call, so no conversion state is shared between
            // calls or tables.
            GalneRen.WorkManagement.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.WorkManagement.EnumConversion.clsEnumConversion();
            // One string is reused across all rows and is not reset between them; each row gets
            // whatever the conversion call leaves in it.
            string strActivityProgress = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Progress";
                objDataColumn.DataType = typeof(string);
                // Columns.Add throws DuplicateNameException if "Progress" already exists. A second
                // call, or a call after CreatePayrollUserActivityProgressColumn on the same table,
                // therefore fails before any row is touched.
                dtActivityKeyFields.Columns.Add(objDataColumn);

                // Rows that existed before the Add hold DBNull in the new column until this loop
                // writes them.
                foreach (dstxActivities.vwActivitiesRow drwActivityKeyField in dtActivityKeyFields)
                {
                    objEnumConversion.GetActivityProgressFromEnum(drwActivityKeyField.lngenmProgress, ref strActivityProgress);

                    // The cell is written by column name because the new column has no typed
                    // accessor on the generated row class.
                    drwActivityKeyField[objDataColumn.ColumnName] = strActivityProgress;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                // The exception goes back to the caller, so false is never returned. The column
                // added above stays in the table, with rows before the failing one filled and the
                // rest still DBNull.
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Estimate (Hrs:Mins)". Each row's estimated duration is stored as a DateTime offset
        /// from the default-value constant, and the method measures the gap from that constant and
        /// prints it as hours and minutes.
        /// </summary>
        private bool CreateEstimatedDurationColumn(dstxActivities.vwActivitiesDataTable dtActivityKeyFields)
        {
            bool blnSuccess = true;
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Estimate (Hrs:Mins)";
                objDataColumn.DataType = typeof(string);
                dtActivityKeyFields.Columns.Add(objDataColumn);

                TimeSpan objTimeSpan;
                foreach (dstxActivities.vwActivitiesRow drwActivityKeyField in dtActivityKeyFields)
                {
                    objTimeSpan = new TimeSpan();
                    // Subtracting the default-value constant turns the stored DateTime back into
                    // the duration it encodes. A value equal to the constant gives a zero
                    // TimeSpan.
                    objTimeSpan = drwActivityKeyField.dtmTimeEstimatedDuration - clsDefaultColumnValues.dtm_DEFAULT_VALUE;

                    // Only the Hours and Minutes components are used. 2 h 30 m gives "02:30", but
                    // 26 h 15 m has Days = 1 and Hours = 2, so it also gives "02:15". A value 2 h
                    // 30 m before the constant gives "-02:-30".
                    drwActivityKeyField[objDataColumn.ColumnName] = objTimeSpan.Hours.ToString("00") + ":" + objTimeSpan.Minutes.ToString("00");
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Builds the same "Progress" column, with the same enum conversion, as
        /// CreateActivityProgressColumn. The two share a column name, so only one of them can run
        /// on a given table.
        /// </summary>
        private bool CreatePayrollUserActivityProgressColumn(dstxActivities.vwActivitiesDataTable dtActivityKeyFields, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.WorkManagement.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.WorkManagement.EnumConversion.clsEnumConversion();
            string strActivityProgress = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Progress";
                objDataColumn.DataType = typeof(string);
                dtActivityKeyFields.Columns.Add(objDataColumn);

                foreach (dstxActivities.vwActivitiesRow drwActivityKeyField in dtActivityKeyFields)
                {

                    objEnumConversion.GetActivityProgressFromEnum(drwActivityKeyField.lngenmProgress, ref strActivityProgress);

                    drwActivityKeyField[objDataColumn.ColumnName] = strActivityProgress;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "AE Category" to an employee auto-enrolment summary table, converting each row's
        /// lngAECategory through the pensions enum conversion.
        /// </summary>
        private bool CreateAECategoryColumn(dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable dtEmployeeAEKeyFields, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            string strAECategory = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "AE Category";
                objDataColumn.DataType = typeof(string);
                dtEmployeeAEKeyFields.Columns.Add(objDataColumn);

                foreach (dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryRow drwActivityKeyField in dtEmployeeAEKeyFields)
                {

                    // The stored int is cast to the auto-enrolment category enum. A C# enum cast
                    // does not check that the value is defined, so an unknown number reaches the
                    // conversion call unchanged.
                    objEnumConversion.GetAECategoryFromEnum((GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory)drwActivityKeyField.lngAECategory, ref strAECategory);

                    drwActivityKeyField[objDataColumn.ColumnName] = strAECategory;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Latest Activity", combining the activity date and the activity text, or a fixed
        /// message when the row has no real activity date.
        /// </summary>
        private bool CreateLatestAEActivityColumn(dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryDataTable dtEmployeeAEKeyFields, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion();
            string strActivity = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Latest Activity";
                objDataColumn.DataType = typeof(string);
                dtEmployeeAEKeyFields.Columns.Add(objDataColumn);

                foreach (dstxEmployeeAutoEnrolmentSummary.vwEmployeeAutoEnrolmentSummaryRow drwActivityKeyField in dtEmployeeAEKeyFields)
                {
                    // The comparison is strict, so a date equal to the default-value constant, or
                    // any earlier date, counts as no activity and skips the enum conversion.
                    if (drwActivityKeyField.dtmTypeDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        objEnumConversion.GetAEActivityFromEnum((GalneRen.AutoEnrolment.Enums.Activities)drwActivityKeyField.lngAutoEnrolType, ref strActivity);

                        // In a custom format string, "/" is replaced by the current culture's date
                        // separator, so the day/month/four-digit-year text can use another
                        // separator. The result is date, " - ", then the activity text.
                        drwActivityKeyField[objDataColumn.ColumnName] = drwActivityKeyField.dtmTypeDate.ToString("dd/MM/yyyy") + " - " + strActivity;
                    }
                    else
                    {
                        // Rows without a real date get fixed text, and lngAutoEnrolType is not
                        // read for them.
                        drwActivityKeyField[objDataColumn.ColumnName] = "No Auto Enrolment Activity";
                    }


                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Same date test as CreateLatestAEActivityColumn, applied to an activity table under
        /// "Activity Description", but it writes the activity text alone, without the date.
        /// </summary>
        private bool CreateAEActivityColumn(dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeActivityFields, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion();
            string strActivity = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Activity Description";
                objDataColumn.DataType = typeof(string);
                dtEmployeeActivityFields.Columns.Add(objDataColumn);

                foreach (dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityRow drwActivityKeyField in dtEmployeeActivityFields)
                {
                    // An activity date at or before the default-value constant is treated as
                    // absent.
                    if (drwActivityKeyField.dtmTypeDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        objEnumConversion.GetAEActivityFromEnum((GalneRen.AutoEnrolment.Enums.Activities)drwActivityKeyField.lngAutoEnrolType, ref strActivity);

                        drwActivityKeyField[objDataColumn.ColumnName] = strActivity;
                    }
                    else
                    {
                        drwActivityKeyField[objDataColumn.ColumnName] = "No Auto Enrolment Activity";
                    }

                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }


        /// <summary>
        /// Adds "Contact Type" to company contacts using the payroll enum conversion. It also
        /// labels placeholder rows appended by AddContactTypeRow, since those carry a real
        /// contact-type value.
        /// </summary>
        private bool CreateContactTypeColumn(dstxCompanyContacts.vwCompanyContactsDataTable dtCompanyContacts, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strContactType = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Contact Type";
                objDataColumn.DataType = typeof(string);
                dtCompanyContacts.Columns.Add(objDataColumn);

                foreach (dstxCompanyContacts.vwCompanyContactsRow drwCompanyContact in dtCompanyContacts)
                {
                    // Only positive codes are converted; zero or a negative code is treated as
                    // unlinked rather than passed to the conversion.
                    if (drwCompanyContact.lngenmContactType > 0)
                    {
                        objEnumConversion.GetContactTypeFromEnum((ContactType)(drwCompanyContact.lngenmContactType), ref strContactType);
                        drwCompanyContact[objDataColumn.ColumnName] = strContactType;
                    }
                    else
                    {
                        drwCompanyContact[objDataColumn.ColumnName] = "Not Linked to Contact Type!";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Rescheduling Action" to the activity-type lookup table, converting
        /// lngenmRescheduleAction on every row with no range check.
        /// </summary>
        private bool CreateRescheduleActionColumn(dstLUActivityType.tblLUActivityTypeDataTable dtActivityTypes, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.WorkManagement.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.WorkManagement.EnumConversion.clsEnumConversion();
            string strRescheduleActionConstant = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Rescheduling Action";
                objDataColumn.DataType = typeof(string);
                dtActivityTypes.Columns.Add(objDataColumn);

                foreach (dstLUActivityType.tblLUActivityTypeRow drwActivityType in dtActivityTypes)
                {
                    // The int-to-enum cast accepts any value, so handling of an undefined action
                    // is left to GetRescheduleActionConstantFromEnum.
                    objEnumConversion.GetRescheduleActionConstantFromEnum((GalneRen.WorkManagement.Enums.ActivityRescheduleAction)drwActivityType.lngenmRescheduleAction, ref strRescheduleActionConstant);
                    drwActivityType[objDataColumn.ColumnName] = strRescheduleActionConstant;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Default Action", converting each activity type's lngenmDefaultAction, which is
        /// passed to the conversion as stored, without a cast.
        /// </summary>
        private bool CreateDefaultActionColumn(dstLUActivityType.tblLUActivityTypeDataTable dtActivityTypes, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.WorkManagement.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.WorkManagement.EnumConversion.clsEnumConversion();
            string strActionString = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Default Action";
                objDataColumn.DataType = typeof(string);
                dtActivityTypes.Columns.Add(objDataColumn);

                foreach (dstLUActivityType.tblLUActivityTypeRow drwActivityType in dtActivityTypes)
                {
                    objEnumConversion.GetActivityActionStringFromEnum(drwActivityType.lngenmDefaultAction, ref strActionString);
                    drwActivityType[objDataColumn.ColumnName] = strActionString;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Position Relative to Payslip Date". The position only means something when the
        /// row's reschedule action is to move relative to the payslip date, so every other row
        /// shows an empty cell.
        /// </summary>
        private bool CreateRelativePositionColumn(dstLUActivityType.tblLUActivityTypeDataTable dtActivityTypes, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.WorkManagement.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.WorkManagement.EnumConversion.clsEnumConversion();
            string strRelativePosition = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Position Relative to Payslip Date";
                objDataColumn.DataType = typeof(string);
                dtActivityTypes.Columns.Add(objDataColumn);

                foreach (dstLUActivityType.tblLUActivityTypeRow drwActivityType in dtActivityTypes)
                {
                    // The stored reschedule code is compared against the enum member's int value.
                    // Any other action, including an undefined code, falls to the empty-text
                    // branch.
                    if (drwActivityType.lngenmRescheduleAction == (int)GalneRen.WorkManagement.Enums.ActivityRescheduleAction.Move_Relative_To_Payslip_Date)
                    {
                        objEnumConversion.GetPositionRelativeToPayslipDateStringFromInt(drwActivityType.lngPositionRelativeToPayslipDate, ref strRelativePosition);
                        drwActivityType[objDataColumn.ColumnName] = strRelativePosition;
                    }
                    else
                    {
                        drwActivityType[objDataColumn.ColumnName] = "";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Other workers": the staging workforce minus eligible jobholders, existing scheme
        /// members and workers under the transitional period.
        /// </summary>
        private bool CreateWorkersNotAccountedColumn(dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable dtDeclarationOfCompliance, string strColumnName)
        {
            bool blnSuccess = true;
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Other workers";
                objDataColumn.DataType = typeof(string);
                dtDeclarationOfCompliance.Columns.Add(objDataColumn);

                foreach (dstxDeclarationOfCompliance.vwDeclarationOfComplianceRow drwDeclarationOfCompliance in dtDeclarationOfCompliance)
                {
                    // A total of zero or less is shown as "0" without subtracting. A positive
                    // total always goes through the subtraction, even when the parts are larger
                    // than it.
                    if (drwDeclarationOfCompliance.lngNumberOfEmployeesOnStaging > 0)
                    {
                        // Example: 100 employees, 60 eligible, 25 existing members and 5
                        // transitional gives "10". With 10, 8, 3 and 1 the result is "-2", since
                        // nothing clamps the difference.
                        drwDeclarationOfCompliance[objDataColumn.ColumnName] = (drwDeclarationOfCompliance.lngNumberOfEmployeesOnStaging
                            - drwDeclarationOfCompliance.lngNumberOfEligibleJobholdersOnStaging
                            - drwDeclarationOfCompliance.lngNumberOfExistingSchemeMembersOnStaging
                            - drwDeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnStaging).ToString();
                    }
                    else
                    {
                        drwDeclarationOfCompliance[objDataColumn.ColumnName] = "0";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Re-enrolment overload of the same column: workers at re-enrolment minus eligible
        /// jobholders, workers already in a qualifying scheme and transitional-period workers.
        /// </summary>
        private bool CreateWorkersNotAccountedColumn(dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable dtRedeclarationOfCompliance, string strColumnName)
        {
            bool blnSuccess = true;
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Other workers";
                objDataColumn.DataType = typeof(string);
                dtRedeclarationOfCompliance.Columns.Add(objDataColumn);

                foreach (dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceRow drwRedeclarationOfCompliance in dtRedeclarationOfCompliance)
                {
                    if (drwRedeclarationOfCompliance.lngNumberOfEmployeesOnReenrolment > 0)
                    {
                        // Example: 50 at re-enrolment, 30 eligible, 12 in a qualifying scheme and
                        // 3 transitional gives "5".
                        drwRedeclarationOfCompliance[objDataColumn.ColumnName] = (drwRedeclarationOfCompliance.lngNumberOfEmployeesOnReenrolment
                            - drwRedeclarationOfCompliance.lngNumberOfEligibleJobholdersOnReenrolment
                            - drwRedeclarationOfCompliance.lngNumberOfWorkersInQualifyingSchemeOnReenrolment
                            - drwRedeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnReenrolment).ToString();
                    }
                    else
                    {
                        drwRedeclarationOfCompliance[objDataColumn.ColumnName] = "0";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Pension scheme type (1)". A beneficiary name containing "nest" in any letter case
        /// is labelled "NEST", and this check takes precedence over the stored pension type.
        /// Otherwise a positive lngAEPensionType is converted to text, and anything else shows as
        /// empty.
        /// </summary>
        private bool CreatePensionTypeColumn(dstxDeclarationOfCompliance.vwDeclarationOfComplianceDataTable dtDeclarationOfCompliance, string strColumnName)
        {
            bool blnSuccess = true;
            DataColumn objDataColumn = new DataColumn();
            GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion();
            string strPensionSchemeType = "";

            try
            {
                objDataColumn.ColumnName = "Pension scheme type (1)";
                objDataColumn.DataType = typeof(string);
                dtDeclarationOfCompliance.Columns.Add(objDataColumn);

                foreach (dstxDeclarationOfCompliance.vwDeclarationOfComplianceRow drwDeclarationOfCompliance in dtDeclarationOfCompliance)
                {
                    // This is a substring test on the lower-cased name, so "The NEST Scheme" and
                    // "Nest" both match, whatever lngAEPensionType holds.
                    if (drwDeclarationOfCompliance.strBeneficiary.ToLower().Contains("nest"))
                    {
                        drwDeclarationOfCompliance[objDataColumn.ColumnName] = "NEST";
                    }
                    else
                    {
                        // Zero or negative pension types give an empty cell rather than a call to
                        // the conversion.
                        if (drwDeclarationOfCompliance.lngAEPensionType > 0)
                        {
                            objEnumConversion.GetPensionSchemeTypeFromEnum((GalneRen.AutoEnrolment.Enums.PensionSchemeType)(drwDeclarationOfCompliance.lngAEPensionType), ref strPensionSchemeType);
                            drwDeclarationOfCompliance[objDataColumn.ColumnName] = strPensionSchemeType;
                        }
                        else
                        {
                            drwDeclarationOfCompliance[objDataColumn.ColumnName] = "";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// The re-enrolment overload, with identical rules: the "nest" name match first, then
        /// positive pension-type conversion, otherwise empty text.
        /// </summary>
        private bool CreatePensionTypeColumn(dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable dtRedeclarationOfCompliance, string strColumnName)
        {
            bool blnSuccess = true;
            DataColumn objDataColumn = new DataColumn();
            GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion();
            string strPensionSchemeType = "";

            try
            {
                objDataColumn.ColumnName = "Pension scheme type (1)";
                objDataColumn.DataType = typeof(string);
                dtRedeclarationOfCompliance.Columns.Add(objDataColumn);

                foreach (dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceRow drwRedeclarationOfCompliance in dtRedeclarationOfCompliance)
                {
                    if (drwRedeclarationOfCompliance.strBeneficiary.ToLower().Contains("nest"))
                    {
                        drwRedeclarationOfCompliance[objDataColumn.ColumnName] = "NEST";
                    }
                    else
                    {
                        if (drwRedeclarationOfCompliance.lngAEPensionType > 0)
                        {
                            objEnumConversion.GetPensionSchemeTypeFromEnum((GalneRen.AutoEnrolment.Enums.PensionSchemeType)(drwRedeclarationOfCompliance.lngAEPensionType), ref strPensionSchemeType);
                            drwRedeclarationOfCompliance[objDataColumn.ColumnName] = strPensionSchemeType;
                        }
                        else
                        {
                            drwRedeclarationOfCompliance[objDataColumn.ColumnName] = "";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Action" to an activity table. Only letters whose status is Pending get converted
        /// text, and every other status becomes "No Action Required". lngenmLetterStatus must still
        /// be present, so this runs before the Remove methods that drop it.
        /// </summary>
        private bool CreateLetterActionColumn(dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeActivityFields, string strColumnName)
        {
            bool blnSuccess = true;
            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            string strActivity = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Action";
                objDataColumn.DataType = typeof(string);
                dtEmployeeActivityFields.Columns.Add(objDataColumn);

                foreach (dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityRow drwActivityKeyField in dtEmployeeActivityFields)
                {
                    // Convert.ToInt32 normalises the stored status to int before comparing it with
                    // the Pending member. The same conversion is repeated for the enum cast inside
                    // the branch.
                    if (System.Convert.ToInt32(drwActivityKeyField.lngenmLetterStatus) == (int)GalneRen.Pensions.Enums.LetterStatus.Pending)
                    {
                        objEnumConversion.GetLetterStatusFromEnum((GalneRen.Pensions.Enums.LetterStatus)System.Convert.ToInt32(drwActivityKeyField.lngenmLetterStatus), ref strActivity);

                        drwActivityKeyField[objDataColumn.ColumnName] = strActivity;
                    }
                    else
                    {
                        drwActivityKeyField[objDataColumn.ColumnName] = "No Action Required";
                    }
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }

        /// <summary>
        /// Adds "Type" to the regular-charge lookup table. Each row's lngenmAmountType is converted
        /// to an int, then cast to the generic AmountType enum and turned into text by the generic
        /// conversion class.
        /// </summary>
        private bool CreateManageRegularChargeAmountTypeColumn(dstLURegularCharge.tblLURegularChargeDataTable dtRegularCharge)
        {
            bool blnSuccess = true;
            GalneRen.Generic.clsEnumConversion objEnumConversion = new GalneRen.Generic.clsEnumConversion();
            string strAmountType = "";
            DataColumn objDataColumn = new DataColumn();

            try
            {
                objDataColumn.ColumnName = "Type";
                objDataColumn.DataType = typeof(string);
                dtRegularCharge.Columns.Add(objDataColumn);

                foreach (dstLURegularCharge.tblLURegularChargeRow drwRegularCharge in dtRegularCharge)
                {
                    // Convert.ToInt32 throws OverflowException if the stored value lies outside
                    // the int range. That exception is rethrown to the caller, leaving the column
                    // partly filled.
                    objEnumConversion.GetAmountTypeConstantFromEnum((AmountType)System.Convert.ToInt32(drwRegularCharge.lngenmAmountType), ref strAmountType);
                    drwRegularCharge[objDataColumn.ColumnName] = strAmountType;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return (blnSuccess);
        }
    }
}
