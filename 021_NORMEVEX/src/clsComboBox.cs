/*
 * Fills WinForms ComboBox controls for a payroll application from three kinds of source: fixed
 * lists written out here, enum members turned into labels by conversion helpers, and rows fetched
 * into typed DataTables by business-layer classes. Every method writes to the cboControl of the
 * clsComboBox it is given as an argument. Only Populate(vobjCombo) also reads binding settings
 * from the instance it is called on. Bound lists show DisplayMember and return ValueMember through
 * SelectedValue, and several methods put a catch-all entry with id 0 first and select it. The
 * pay-period methods fill plain string items, and SetPopularPayPeriod later selects one of them by
 * text. Errors are caught and thrown again, so callers see failures as exceptions, while the
 * methods that fill a combo from fetched rows return the fetch call's own bool.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using GalneRen.Payroll;
using System.Data.SqlClient;
using System.Data;


namespace NORMEVEX
{
    /// <summary>
    /// Wraps one ComboBox plus optional binding settings. The Populate methods are instance
    /// methods, but they act on the clsComboBox argument rather than on this, so one helper
    /// instance can fill many controls, or a caller can pass the same instance as both the target
    /// and the object the method is called on.
    /// </summary>
    public class clsComboBox
    {
        #region COMPONENTS

        /// <summary>
        /// The control every method writes through when this instance is the argument. It must be
        /// set before any Populate call, because each method reads cboControl and then uses it at
        /// once, with no null test.
        /// </summary>
        private System.Windows.Forms.ComboBox _cboControl;
        public System.Windows.Forms.ComboBox cboControl
        {
            get { return _cboControl; }
            set { _cboControl = value; }
        }

        private string _strDataSource;
        public string strDataSource
        {
            get { return _strDataSource; }
            set { _strDataSource = value; }
        }

        /// <summary>
        /// The table that Populate(vobjCombo) binds, together with strDisplayMember and
        /// strValueMember. All three are read from the instance the method is called on, so set
        /// them there before calling it.
        /// </summary>
        private System.Data.DataTable _dtDataSource;
        public System.Data.DataTable dtDataSource
        {
            get { return _dtDataSource; }
            set { _dtDataSource = value; }
        }

        /// <summary>
        /// Column name whose values the list shows after Populate(vobjCombo). It must match a
        /// column of dtDataSource, or the rows are shown by their default text.
        /// </summary>
        private string _strDisplayMember;
        public string strDisplayMember
        {
            get { return _strDisplayMember; }
            set { _strDisplayMember = value; }
        }

        /// <summary>
        /// Column whose value SelectedValue returns after Populate(vobjCombo). It must name a
        /// column of dtDataSource when it is assigned, because the ComboBox rejects a ValueMember
        /// it cannot resolve.
        /// </summary>
        private string _strValueMember;
        public string strValueMember
        {
            get { return _strValueMember; }
            set { _strValueMember = value; }
        }
        #endregion 

        #region METHODS

        /// <summary>
        /// Binds this instance's dtDataSource to the target control, using this instance's member
        /// names. When this and vobjCombo are different objects, the settings come from this and
        /// the control from vobjCombo.
        /// </summary>
        public bool Populate(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            try
            {
                // DataSource is assigned before the member names, so the control first lists the
                // rows with no display column. It is then re-pointed by the two lines that follow.
                // An unresolvable ValueMember throws here and the exception is thrown on by the
                // catch blocks.
                vobjCombo.cboControl.DataSource = this.dtDataSource;
                vobjCombo.cboControl.DisplayMember = this.strDisplayMember;
                vobjCombo.cboControl.ValueMember = this.strValueMember;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            // True whenever no exception escaped the try block. A failure never arrives as false,
            // because both catch blocks throw.
            return blnRetVal;
        }

        /// <summary>
        /// Binds a caller-built string list. With empty member names each string is shown as
        /// itself. DisplayMember and ValueMember are not reset here, so names left on this control
        /// by an earlier binding still apply.
        /// </summary>
        public bool Populate(clsComboBox vobjCombo, List<string> lsStrings)
        {
            bool blnRetVal = true;

            try
            {
                // The list object itself becomes the data source. Later changes to a List<string>
                // do not notify the control, so changes the caller makes after binding are not
                // shown until the control is bound again.
                vobjCombo.cboControl.DataSource = lsStrings;
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds a caller-built list of clsGenericKeyData, showing strName and returning intID
        /// through SelectedValue. These two names must match public properties of that class,
        /// because list binding reads properties through type descriptors, not fields.
        /// </summary>
        public bool Populate(clsComboBox vobjCombo, List<GalneRen.clsGeneric.clsGenericKeyData> lsGenericKeyData)
        {
            bool blnRetVal = true;

            try
            {
                // The member names are set after DataSource here, whereas the fixed-list methods
                // below set them first. Either order ends with the same columns, but here the list
                // is laid out twice.
                vobjCombo.cboControl.DataSource = lsGenericKeyData;
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.ValueMember = "intID";
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same as the clsGenericKeyData overload, except that SelectedValue comes from strID
        /// instead of intID. Callers therefore read the id in whatever form strID holds, not as
        /// intID.
        /// </summary>
        public bool Populate(clsComboBox vobjCombo, List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDayaAlphaID)
        {
            bool blnRetVal = true;

            try
            {
                // The parameter is bound as given, so the caller's list becomes the control's
                // items. Entries are shown in list order.
                vobjCombo.cboControl.DataSource = lsGenericKeyDayaAlphaID;
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.ValueMember = "strID";
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }       

        /// <summary>
        /// Builds sixteen ActivityAction entries in a fixed display order. Each id is the enum
        /// member cast to int, so a caller can cast SelectedValue back to ActivityAction. The
        /// labels are written here and do not come from the enum names.
        /// </summary>
        public bool PopulateActivityAction(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyData> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyData>();

            try
            {
                // None is added first, so a freshly bound control shows None until the user picks
                // another action. A list bound to a non-empty source starts at position 0.
                GalneRen.clsGeneric.clsGenericKeyData objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData( (int)(GalneRen.WorkManagement.Enums.ActivityAction.None), "None" );
                lsGenerickeyData.Add(objGenericKeyData);
                
                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.RetrievePortalUpdates), "Retrieve Portal Updates");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.RetrievePensionUpdates), "Retrieve Pension Updates");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.ImportPayFromCSVTimesheet), "Import Pay from CSV Timesheet");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.ProcessPayroll), "Process Payroll");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.ProcessBACSExport), "Process BACS Export");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.PrintPayslips), "Print Payslips");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.EmailPayslips), "Email Payslips");
                lsGenerickeyData.Add(objGenericKeyData);
                
                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.ClosePayroll), "Close Payroll");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.BuildInvoice), "Build Invoice");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.RunAutomatedReports), "Run Automated Reports");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.PublishPayrollOnPortal), "Publish Payroll on Portal");
                lsGenerickeyData.Add(objGenericKeyData);



                // SubmitFPS, SubmitEPS and the two pension submissions follow
                // PublishPayrollOnPortal. The order of the Add calls, not the enum values, decides
                // where each one appears in the drop-down.
                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.SubmitFPS), "Submit FPS");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.SubmitEPS), "Submit EPS");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.Submit_New_Members), "Submit New Pension Members");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityAction.Submit_Contributions), "Submit Pension Contributions");
                lsGenerickeyData.Add(objGenericKeyData);
                
                // ValueMember and DisplayMember are set before DataSource, so when the list is
                // attached it is laid out once with strName as its text. Setting them afterwards
                // would first show each object's default text and then refresh.
                vobjCombo.cboControl.ValueMember = "intID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }
        
        /// <summary>
        /// Lists the six ActivityProgress states from Scheduled to Complete in the order written.
        /// Each id is the enum member cast to int, so SelectedValue casts back to ActivityProgress.
        /// </summary>
        public bool PopulateActivityProgress(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyData> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyData>();

            try
            {

                // Each entry reuses the objGenericKeyData variable but gets a new object, so every
                // list element is a separate instance even though only one local name is used.
                GalneRen.clsGeneric.clsGenericKeyData objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Scheduled), "Scheduled");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress), "In Progress");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.On_Hold), "On Hold");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Waiting_On_Customer), "Waiting on Customer");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Waiting_On_Support), "Waiting on Support");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Complete), "Complete");
                lsGenerickeyData.Add(objGenericKeyData);

                // Member names go first, then the list, as in PopulateActivityAction. Scheduled is
                // the first entry, so it is the initial selection.
                vobjCombo.cboControl.ValueMember = "intID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists the days of the week with ids 1 for Sunday through 7 for Saturday. That is one
        /// more than System.DayOfWeek, where Sunday is 0. Example: Wednesday has id 4 here and
        /// DayOfWeek value 3.
        /// </summary>
        public bool PopulateDayName(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyData> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyData>();

            try
            {                
                // The ids are literals, not enum casts, so this numbering stands on its own and
                // does not follow any enum.
                GalneRen.clsGeneric.clsGenericKeyData objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((1), "Sunday");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((2), "Monday");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((3), "Tuesday");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((4), "Wednesday");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((5), "Thursday");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((6), "Friday");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((7), "Saturday");
                lsGenerickeyData.Add(objGenericKeyData);

                // Binding comes last, so Sunday, the first entry, is the initial selection.
                vobjCombo.cboControl.ValueMember = "intID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists week positions 1 to 5 for use within a month. The id 5 carries the label Last
        /// rather than Fifth, so stored value 5 is shown to users as Last.
        /// </summary>
        public bool PopulateWeekPositionInMonth(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyData> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyData>();

            try
            {
                GalneRen.clsGeneric.clsGenericKeyData objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData(1, "First");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData(2, "Second");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData(3, "Third");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData(4, "Fourth");
                lsGenerickeyData.Add(objGenericKeyData);

                // 5 is the highest id in this list. Any code that reads the stored position has to
                // treat 5 as the Last label rather than a count of five.
                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData(5, "Last");
                lsGenerickeyData.Add(objGenericKeyData);

                vobjCombo.cboControl.ValueMember = "intID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// The same six ActivityProgress states as PopulateActivityProgress, preceded by an All
        /// Activities entry. That gives seven entries, with All Activities first and therefore
        /// selected when bound.
        /// </summary>
        public bool PopulateActivityProgressWithAllItem(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyData> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyData>();

            try
            {

                // Id 0 marks the catch-all entry. It is a literal placed ahead of the enum-based
                // entries and is not taken from ActivityProgress.
                GalneRen.clsGeneric.clsGenericKeyData objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData(0, "All Activities");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Scheduled), "Scheduled");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress), "In Progress");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.On_Hold), "On Hold");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Waiting_On_Customer), "Waiting on Customer");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Waiting_On_Support), "Waiting on Support");
                lsGenerickeyData.Add(objGenericKeyData);

                objGenericKeyData = new GalneRen.clsGeneric.clsGenericKeyData((int)(GalneRen.WorkManagement.Enums.ActivityProgress.Complete), "Complete");
                lsGenerickeyData.Add(objGenericKeyData);

                // Binding order matches PopulateActivityProgress, so code that handles both lists
                // can read SelectedValue as intID in either case.
                vobjCombo.cboControl.ValueMember = "intID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fetches company key fields and binds them with lngPKCompany as the value. venmOrder is
        /// both passed to the fetch and used to choose the display column. With no rows the control
        /// keeps whatever it showed before.
        /// </summary>
        public bool PopulateCompanies(clsComboBox vobjCombo, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder venmOrder)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.clsDALCompany objDalCompany = new DORVAVO.clsDALCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();
            
            try
            {
                // The fetch fills dtbCompanyKeyFields through the ref argument, and its bool
                // becomes this method's result. The binding below depends only on the row count,
                // not on this bool.
                blnRetVal = objCompany.GetCompanyRowsForKeyFields( ref dtbCompanyKeyFields, venmOrder );

                // Binding is skipped for an empty table, so a control that was filled earlier
                // keeps its old list instead of being cleared.
                if( dtbCompanyKeyFields.Rows.Count > 0 )
                {
                    // DataSource is assigned before the member names. ValueMember therefore has to
                    // resolve against the bound table at the moment it is set, which lngPKCompany
                    // does only if the key-fields table has that column.
                    vobjCombo.cboControl.DataSource = dtbCompanyKeyFields;
                    DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow dr = (DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow)dtbCompanyKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKCompany";

                    // CompanyName and PrimaryKey both show strCompanyName, and ClientNumber shows
                    // strClientNumber. Any other venmOrder value leaves DisplayMember as it
                    // already was on the control.
                    switch (venmOrder)
                    {
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName:
                            vobjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.PrimaryKey:
                            // PrimaryKey changes only what the fetch receives. On screen it looks
                            // the same as CompanyName.
                            vobjCombo.cboControl.DisplayMember = "strCompanyName"; 
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.ClientNumber:
                            vobjCombo.cboControl.DisplayMember = "strClientNumber"; 
                            break;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds the companies returned by the AE health-check fetch, then inserts an All Companies
        /// row with id 0 and client number All, and selects index 0. The row is inserted after
        /// binding, and the control still shows it, because a bound DataTable is listed through its
        /// default view, which follows row changes.
        /// </summary>
        public bool PopulateCompaniesforAEHealthCheck(ref clsComboBox robjCombo, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder venmOrder)
        {
            bool blnRetVal = true;

            BRASAVEL.clsAEHealthCheck objbllAEHealthCheck = new BRASAVEL.clsAEHealthCheck();
            DORVAVO.clsDALAEHealthCheck objdalAEHealthCheck = new DORVAVO.clsDALAEHealthCheck();
            DORVAVO.Datasets.Extended.dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Extended.dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsDataTable();

            try
            {
                // The fetch result becomes the return value. Only the row count decides whether
                // anything is bound.
                blnRetVal = objbllAEHealthCheck.GetRowsAEHealthCheckKeyFields(ref dtbCompanyKeyFields);

                // With no rows nothing is bound and no All Companies row is added, so the control
                // keeps its earlier contents.
                if (dtbCompanyKeyFields.Rows.Count > 0)
                {
                    // The table is attached before the member names, matching PopulateCompanies.
                    // The display column then follows the same three-way choice by venmOrder.
                    robjCombo.cboControl.DataSource = dtbCompanyKeyFields;

                    robjCombo.cboControl.ValueMember = "lngPKCompany";

                    switch (venmOrder)
                    {
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName:
                            robjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.PrimaryKey:
                            robjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.ClientNumber:
                            robjCombo.cboControl.DisplayMember = "strClientNumber";
                            break;
                    }

                    //Add an additional row for All Companies
                    DORVAVO.Datasets.Extended.dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsRow objrowAEHealthCheck = (DORVAVO.Datasets.Extended.dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsRow)dtbCompanyKeyFields.NewRow();
                    // NewRow creates a detached row with the table's schema. It joins the table
                    // only at InsertAt below, so the fields are filled before the row can appear
                    // in the list.
                    objrowAEHealthCheck.strClientNumber = "All";
                    objrowAEHealthCheck.strCompanyName = "All Companies";
                    // 0 is the catch-all id a caller sees through SelectedValue when All Companies
                    // is chosen.
                    objrowAEHealthCheck.lngpkcompany = 0;

                    // InsertAt 0 puts the row first in the Rows collection, and the bound view
                    // reflects the added row.
                    dtbCompanyKeyFields.Rows.InsertAt(objrowAEHealthCheck, 0);
                    // Index 0 is selected without a count check. That is safe here because this
                    // block runs only when rows were fetched, and the inserted row adds one more.
                    robjCombo.cboControl.SelectedIndex = 0;
                    
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fetches the users of team intPKTeam, binds them showing strDisplayName with lngPKUser as
        /// the value, then inserts an All Users row with id 0 at position 0 and selects the first
        /// entry.
        /// </summary>
        public bool PopulateUsersByTeamWithAllUsersItem(clsComboBox vobjCombo, DORVAVO.clsEnum.enmUserKeyFieldsOrder venmOrder, int intPKTeam)
        {
            bool blnRetVal = true;

            BRASAVEL.clsUser objUser = new BRASAVEL.clsUser();
            DORVAVO.clsDALUser objDalUser = new DORVAVO.clsDALUser();
            DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsDataTable dtbUserKeyFields = new DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsDataTable();

            try
            {
                // The team id and order are passed straight to the fetch. Its bool is the return
                // value whatever the row count.
                blnRetVal = objUser.GetRowsByWFKTeamForUserKeyFields(ref dtbUserKeyFields, venmOrder, intPKTeam);

                //Populated first
                if (dtbUserKeyFields.Rows.Count > 0)
                { 
                    DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow)dtbUserKeyFields.Rows[0];

                    // The member names are set before DataSource inside the row check, so an empty
                    // result leaves the member names, the data source and the items as they were.
                    vobjCombo.cboControl.ValueMember = "lngPKUser";
                    vobjCombo.cboControl.DisplayMember = "strDisplayName";                    
                    // Once the table is bound, the All Users row added further down reaches the
                    // control through the table's default view.
                    vobjCombo.cboControl.DataSource = dtbUserKeyFields;

                }

                //Add an additional row for All Users

                DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow objrowAll = (DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow)dtbUserKeyFields.NewRow();
                // The All Users row is built and inserted even when the fetch returned no rows. In
                // that case the table was never bound, so the row lands only in the local table
                // and the control does not show it.
                objrowAll.lngPKUser = 0;
                objrowAll.strDisplayName = "All Users";
                // Both name columns get the same text, so reading either typed property on this
                // row returns a string instead of failing on DBNull.
                objrowAll.strUserName = "All Users";

                // InsertAt 0 puts All Users first in the table. With two fetched users the bound
                // list then holds three entries.
                dtbUserKeyFields.Rows.InsertAt(objrowAll, 0);

                //Default to all
                if (vobjCombo.cboControl.Items.Count > 0) {
                    // Items.Count counts the bound entries, so this guard stops SelectedIndex 0
                    // from throwing on an empty control. When the control is bound, the first
                    // entry is selected.
                    vobjCombo.cboControl.SelectedIndex = 0;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same steps as PopulateUsersByTeamWithAllUsersItem, but the fetch returns every user in
        /// venmOrder instead of one team's users.
        /// </summary>
        public bool PopulateUsersWithAllUsersItem(clsComboBox vobjCombo, DORVAVO.clsEnum.enmUserKeyFieldsOrder venmOrder)
        {
            bool blnRetVal = true;

            BRASAVEL.clsUser objUser = new BRASAVEL.clsUser();
            DORVAVO.clsDALUser objDalUser = new DORVAVO.clsDALUser();
            DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsDataTable dtbUserKeyFields = new DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsDataTable();

            try
            {
                // The fetch result is returned even though the All Users row is added
                // unconditionally below.
                blnRetVal = objUser.GetUserRowsForKeyFields(ref dtbUserKeyFields, venmOrder);

                //Populated first
                if (dtbUserKeyFields.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow)dtbUserKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKUser";
                    vobjCombo.cboControl.DisplayMember = "strDisplayName";
                    // Binding happens only inside the row check. An empty fetch leaves an earlier
                    // list on the control, and any earlier SelectedIndex 0 still applies through
                    // the guard below.
                    vobjCombo.cboControl.DataSource = dtbUserKeyFields;

                }

                //Add an additional row for All Users

                DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow objrowAll = (DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow)dtbUserKeyFields.NewRow();
                // Id 0 is the catch-all value callers see for All Users. The other columns of this
                // row stay unset.
                objrowAll.lngPKUser = 0;
                objrowAll.strDisplayName = "All Users";
                objrowAll.strUserName = "All Users";

                // Inserted after binding, so the bound default view adds it to the list.
                dtbUserKeyFields.Rows.InsertAt(objrowAll, 0);

                //Default to all
                if (vobjCombo.cboControl.Items.Count > 0)
                {
                    // Guarded by Items.Count, because selecting index 0 on an empty control
                    // throws.
                    vobjCombo.cboControl.SelectedIndex = 0;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Inserts All Teams before binding and binds even when the fetch returned no rows, so the
        /// control always ends up with at least the All Teams entry. The user and company variants
        /// instead add their catch-all only after a successful bind. Example: three teams fetched
        /// give four entries with All Teams selected.
        /// </summary>
        public bool PopulateTeamsWithAllTeamsItem(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsTeam objbllTeam = new BRASAVEL.clsTeam();
            DORVAVO.clsDALTeam objdalTeam = new DORVAVO.clsDALTeam();
            DORVAVO.Datasets.Standard.dstTeam.tblTeamDataTable dtbTeam = new DORVAVO.Datasets.Standard.dstTeam.tblTeamDataTable();
            
            try
            {
                // The fetch result becomes the return value. The All Teams row below is added
                // whatever this bool is.
                blnRetVal = objbllTeam.GetTeamRows( ref dtbTeam );

                // The member names are set before the table is bound, so the DataSource assignment
                // below lays out the list once with team names.
                vobjCombo.cboControl.ValueMember = "lngPKTeam";
                vobjCombo.cboControl.DisplayMember = "strTeamName";

                if( dtbTeam.Rows.Count > 0 )
                {
                    DORVAVO.Datasets.Standard.dstTeam.tblTeamRow dr = (DORVAVO.Datasets.Standard.dstTeam.tblTeamRow)dtbTeam.Rows[0];
                }

                //Add an additional row for All Teams
                DORVAVO.Datasets.Standard.dstTeam.tblTeamRow objrow = (DORVAVO.Datasets.Standard.dstTeam.tblTeamRow)dtbTeam.NewRow();
                // lngPKTeam 0 is the value SelectedValue returns when All Teams is chosen.
                objrow.lngPKTeam = 0;
                objrow.strTeamName = "All Teams";
                
                // The insert happens while the table is still detached from the control, so All
                // Teams is already first when binding takes place.
                dtbTeam.Rows.InsertAt(objrow, 0);
                // The table is bound unconditionally, so an empty fetch still shows the single All
                // Teams entry.
                vobjCombo.cboControl.DataSource = dtbTeam;

                //Default to All
                if (vobjCombo.cboControl.Items.Count > 0) {
                    // After the unconditional bind the count is at least 1, so this selection
                    // always runs.
                    vobjCombo.cboControl.SelectedIndex = 0;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Like PopulateCompanies, plus an All Companies row with id 0, but only when the fetch
        /// returned rows. An empty result leaves the control untouched and adds no catch-all entry.
        /// </summary>
        public bool PopulateCompaniesWithAllCompaniesItem(clsComboBox vobjCombo, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder venmOrder)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.clsDALCompany objDalCompany = new DORVAVO.clsDALCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();

            try
            {
                // venmOrder goes to the fetch, and the switch below uses it again to pick the
                // display column.
                blnRetVal = objCompany.GetCompanyRowsForKeyFields(ref dtbCompanyKeyFields, venmOrder);

                if (dtbCompanyKeyFields.Rows.Count > 0)
                {
                    // The table is bound first. The catch-all row inserted later in this block
                    // still appears through the bound default view.
                    vobjCombo.cboControl.DataSource = dtbCompanyKeyFields;
                    DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow dr = (DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow)dtbCompanyKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKCompany";

                    switch (venmOrder)
                    {
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName:
                            vobjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.PrimaryKey:
                            vobjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.ClientNumber:
                            vobjCombo.cboControl.DisplayMember = "strClientNumber";
                            break;
                    }

                    //Add an additional row for All Companies
                    DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow objrow = (DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow)dtbCompanyKeyFields.NewRow();
                    // Closed, section, id, client number and name are all given values, so reading
                    // this row's typed properties returns values instead of failing on DBNull.
                    objrow.blnClosed = false;
                    objrow.lngFKSection = 0;
                    objrow.lngPKCompany = 0;
                    objrow.strClientNumber = "All";
                    objrow.strCompanyName = "All Companies";

                    // Inserted after binding at position 0, so All Companies becomes the first
                    // entry shown.
                    dtbCompanyKeyFields.Rows.InsertAt(objrow, 0);
                    
                    //Default to all
                    if (vobjCombo.cboControl.Items.Count > 0) {
                        // This guard sits inside the row check, so it is reached only when at
                        // least one fetched row and the All row exist.
                        vobjCombo.cboControl.SelectedIndex = 0;
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fetches the companies of section vintPKSection and binds the table before checking the
        /// row count, so the All Companies row inserted afterwards always reaches the control. With
        /// no rows the member names are not set here, so the single All Companies entry is shown
        /// with whatever members the control already had.
        /// </summary>
        public bool PopulateCompaniesWithAllCompaniesItemBySection(clsComboBox vobjCombo, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder venmOrder, int vintPKSection)
        {
            bool blnRetVal = true;

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.clsDALCompany objDalCompany = new DORVAVO.clsDALCompany();
            DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtbCompanyKeyFields = new DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();

            try
            {
                // The section id is passed to the fetch. Its bool becomes the return value.
                blnRetVal = objCompany.GetCompanyRowsForKeyFieldsBySection(ref dtbCompanyKeyFields, venmOrder, vintPKSection);

                // The binding comes before the row check, unlike
                // PopulateCompaniesWithAllCompaniesItem, where an empty fetch binds nothing.
                vobjCombo.cboControl.DataSource = dtbCompanyKeyFields;

                // Only the member names depend on there being rows. The data source is already
                // attached at this point.
                if (dtbCompanyKeyFields.Rows.Count > 0)
                {                    
                    DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow dr = (DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow)dtbCompanyKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKCompany";

                    switch (venmOrder)
                    {
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName:
                            vobjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.PrimaryKey:
                            vobjCombo.cboControl.DisplayMember = "strCompanyName";
                            break;
                        case DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.ClientNumber:
                            vobjCombo.cboControl.DisplayMember = "strClientNumber";
                            break;
                    }
                }

                //Add an additional row for All Companies
                DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow objrow = (DORVAVO.Datasets.Standard.dstCompanyKeyFields.vwCompanyKeyFieldsRow)dtbCompanyKeyFields.NewRow();
                // The catch-all row gets section 0, not vintPKSection, so its lngFKSection does
                // not match the chosen section.
                objrow.blnClosed = false;
                objrow.lngFKSection = 0;
                objrow.lngPKCompany = 0;
                objrow.strClientNumber = "All";
                objrow.strCompanyName = "All Companies";

                // InsertAt runs whether or not rows were fetched, so with an empty fetch the list
                // holds All Companies alone.
                dtbCompanyKeyFields.Rows.InsertAt(objrow, 0);
                // The table is already bound and now holds at least the inserted row, so the count
                // is at least 1 and index 0 is always selected.
                if (vobjCombo.cboControl.Items.Count > 0) {
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Offers two choices whose ids are the EmployeeReferenceTypeForComms values cast to int
        /// and then written as strings. A caller must parse SelectedValue to int before casting it
        /// back to the enum.
        /// </summary>
        public bool PopulateEmployeeReferenceTypeForComms(clsComboBox vobjCombo)
        {
            int intVal = 0;
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();

            try
            {                                
                // intVal is reused for the second entry, and each value is turned into text before
                // the next assignment overwrites it.
                intVal = (int)GalneRen.Pensions.Enums.EmployeeReferenceTypeForComms.StaffNumber;
                GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(intVal.ToString(), "Staff Number");
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);

                intVal = (int)GalneRen.Pensions.Enums.EmployeeReferenceTypeForComms.PayrollId;
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(intVal.ToString(), "Payroll ID");
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);
                                
                // DataSource is set before the member names here, so the control first lists each
                // object's default text and is then re-laid out with strName.
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fills one or two combos with period numbers starting at 1: up to 53 for weekly, 54 for
        /// two-weekly, 56 for four-weekly and 12 for any other frequency. The start value is also
        /// used as the step by PopulateIncrementingValue, so every number in the range is listed.
        /// Example: weekly gives "1" to "53", 53 entries.
        /// </summary>
        public bool PopulatePayPeriods(clsComboBox vobjComboStart, GalneRen.Payroll.Enums.PayFrequency vintenmPayFrequency, clsComboBox vobjComboEnd=null)
        {
            bool blnRetVal = false;
            short intPayPeriodStart = 0;
            short intPayPeriodEnd = 0;

            try
            {
                // The switch picks only the range. Every case starts at 1, so all lists step by
                // one.
                switch (vintenmPayFrequency)
                {
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 53;
                            break;
                        }
                    // Two-weekly ends at 54 rather than 26, so the list runs 1 to 54 in single
                    // steps.
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 54;
                            break;
                        }
                    // Four-weekly ends at 56, giving 56 entries from "1" to "56".
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 56;
                            break;
                        }
                    // Monthly, quarterly, half-yearly, annual and any other frequency all fall
                    // here and get "1" to "12".
                    default:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 12;
                            break;
                        }
                }

                // When vobjComboEnd is given, both controls receive identical lists built from the
                // same start and end values.
                if (vobjComboEnd == null)
                {
                    PopulateIncrementingValue(vobjComboStart, intPayPeriodStart, intPayPeriodEnd);
                }
                else
                {
                    PopulateIncrementingValue(vobjComboStart, intPayPeriodStart, intPayPeriodEnd);
                    PopulateIncrementingValue(vobjComboEnd, intPayPeriodStart, intPayPeriodEnd);
                }

                // Set only after every fill has finished. Any exception leaves through the catch
                // below before this line.
                blnRetVal = true;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }
            finally
            {
            }

            return blnRetVal;
        }

        /// <summary>
        /// Replaces the control's items with numbers written as strings, from vshtStep up to
        /// vshtTimePeriod in steps of vshtStep, so the first value equals the step. Example: (4,
        /// 56) gives "4", "8", ... "56", fourteen items, and (1, 12) gives "1" to "12". vshtStep
        /// must be greater than zero, because with 0 the counter never moves and the loop does not
        /// end.
        /// </summary>
        public bool PopulateIncrementingValue(clsComboBox vobjComboBox, short vshtStep, short vshtTimePeriod)
        {
            short intCounter = 0;

            bool blnRetVal = false;

            try
            {
                // Clear and Add on Items work only while the control has no DataSource. A control
                // bound by one of the DataSource methods must be unbound before this is called.
                vobjComboBox.cboControl.Items.Clear();           
                // When vshtTimePeriod is not a multiple of the step, the last value stays below
                // it. Example: (3, 10) gives 3, 6 and 9.
                for (intCounter = vshtStep; intCounter <= vshtTimePeriod; intCounter += vshtStep)
                {
                    // The items are strings, so callers read SelectedItem as text, and
                    // SetPopularPayPeriod selects an entry by assigning the same digits to Text.
                    vobjComboBox.cboControl.Items.Add(intCounter.ToString().Trim());
                }
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            // Reached only when no exception occurred, because the catch block throws.
            blnRetVal = true;

            return blnRetVal;
        }
        
        /// <summary>
        /// Same as the three-argument overload, except that when vblnZeroBased is true "0" is added
        /// before the stepped values. Example: (1, 12, true) gives "0" followed by "1" to "12",
        /// thirteen items.
        /// </summary>
        public bool PopulateIncrementingValue(clsComboBox vobjComboBox, short vshtStep, short vshtTimePeriod, bool vblnZeroBased)
        {
            short intCounter = 0;

            bool blnRetVal = false;

            try
            {
                vobjComboBox.cboControl.Items.Clear();

                // The zero entry is added after Clear and before the loop, so it is always first.
                if (vblnZeroBased) {
                    // intCounter is still 0 here because the loop has not assigned it yet. Its
                    // initial value is what produces the "0" item.
                    vobjComboBox.cboControl.Items.Add(intCounter.ToString().Trim());
                }

                // The loop assigns vshtStep to the counter, so after the zero entry the values run
                // exactly as in the three-argument overload.
                for (intCounter = vshtStep; intCounter <= vshtTimePeriod; intCounter += vshtStep)
                {
                    vobjComboBox.cboControl.Items.Add(intCounter.ToString().Trim());
                }
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            blnRetVal = true;

            return blnRetVal;
        }

        /// <summary>
        /// Asks the pay layer for the most popular pay period of the selection and writes it into
        /// the control's Text. When the lookup gives 0, a default by pay frequency is used instead.
        /// The defaults equal the first entry PopulatePayPeriodsInPayFrequencyIncrements lists for
        /// the same frequency, for example 4 for four-weekly and 12 for annually.
        /// </summary>
        public bool SetPopularPayPeriod(clsComboBox vobjComboBox, GalneRen.Payroll.clsSelection vobjSelection)
        {
            bool blnRetVal = false;

            int intPayPeriod = 0;
            // The call below has no try/catch around it, so an exception from the lookup reaches
            // the caller directly.
            BRASAVEL.clsPay objPay = new BRASAVEL.clsPay();

            // intPayPeriod starts at 0, so if the lookup leaves the ref argument unchanged, the
            // frequency defaults below are applied.
            objPay.GetMostPopularPayPeriod(ref intPayPeriod, vobjSelection);

                // Every branch repeats the intPayPeriod == 0 test, so a period that was found
                // skips all of them. & and | are the non-short-circuit forms and evaluate both
                // sides, which does no harm because every operand is a plain comparison.
                if ((intPayPeriod == 0) & ((vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly) | (vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly)))
                {
                    // Weekly and monthly share the default 1, which is the first entry of either
                    // list.
                    intPayPeriod = 1;
                }
                else if ((intPayPeriod == 0) & (vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly))
                {
                    // Two-weekly defaults to 2, the first step of its 2-to-54 list. Four-weekly,
                    // quarterly, half-yearly and annual follow with 4, 3, 6 and 12.
                    intPayPeriod = 2;
                }
                else if ((intPayPeriod == 0) & (vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly))
                {
                    intPayPeriod = 4;
                }
                else if ((intPayPeriod == 0) & (vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly))
                {
                    intPayPeriod = 3;
                }
                else if ((intPayPeriod == 0) & (vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly))
                {
                    intPayPeriod = 6;
                }
                else if ((intPayPeriod == 0) & (vobjSelection.enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually))
                {
                    intPayPeriod = 12;
                }
                else if (intPayPeriod == 0)
                {
                    intPayPeriod = 1;
                }                          

            // The period is written as plain digits, for example "4", which matches an item added
            // by PopulateIncrementingValue for that control.
            vobjComboBox.cboControl.Text = intPayPeriod.ToString();

            return blnRetVal;
        }

        /// <summary>
        /// Binds all teams, showing strTeamName with lngPKTeam as the value, with no catch-all
        /// entry. An empty fetch leaves the control as it was.
        /// </summary>
        public bool PopulateTeams(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsTeam objbllTeam = new BRASAVEL.clsTeam();
            DORVAVO.clsDALTeam objdalTeam = new DORVAVO.clsDALTeam();
            DORVAVO.Datasets.Standard.dstTeam.tblTeamDataTable dtbTeam = new DORVAVO.Datasets.Standard.dstTeam.tblTeamDataTable();

            try
            {
                // The fetch result is returned whether or not any team rows came back.
                blnRetVal = objbllTeam.GetTeamRows(ref dtbTeam);

                //Populated first
                if (dtbTeam.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Standard.dstTeam.tblTeamRow dr = (DORVAVO.Datasets.Standard.dstTeam.tblTeamRow)dtbTeam.Rows[0];

                    // The member names are set before DataSource, so the team list is laid out
                    // once with team names.
                    vobjCombo.cboControl.ValueMember = "lngPKTeam";
                    vobjCombo.cboControl.DisplayMember = "strTeamName";
                    vobjCombo.cboControl.DataSource = dtbTeam;

                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds every user in venmOrder, showing strDisplayName with lngPKUser as the value, with
        /// no All Users entry. An empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateUsers(clsComboBox vobjCombo, DORVAVO.clsEnum.enmUserKeyFieldsOrder venmOrder)
        {
            bool blnRetVal = true;

            BRASAVEL.clsUser objUser = new BRASAVEL.clsUser();
            DORVAVO.clsDALUser objDalUser = new DORVAVO.clsDALUser();
            DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsDataTable dtbUserKeyFields = new DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsDataTable();

            try
            {
                // The order value goes only to the fetch. The display column is strDisplayName for
                // every order.
                blnRetVal = objUser.GetUserRowsForKeyFields(ref dtbUserKeyFields, venmOrder);

                //Populated first
                if (dtbUserKeyFields.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxUserKeyFields.vwUserKeyFieldsRow)dtbUserKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKUser";
                    vobjCombo.cboControl.DisplayMember = "strDisplayName";
                    vobjCombo.cboControl.DataSource = dtbUserKeyFields;                    
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Builds one entry per contact of company vintPKCompany. Each id is lngPKPerson as a
        /// string and each name is the forenames, a space and the surname, so forenames A with
        /// surname B show as "A B". The company id comes first in the parameter list, unlike the
        /// other methods, which take the combo first.
        /// </summary>
        public bool PopulateContactsByCompany(int vintPKCompany, clsComboBox vobjCombo)
        {

            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID;

            BRASAVEL.clsPerson objbllPerson = new BRASAVEL.clsPerson();
            DORVAVO.clsDALPerson objdalPerson = new DORVAVO.clsDALPerson();
            DORVAVO.Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable dtbCompanyContacts = new DORVAVO.Datasets.Extended.dstxCompanyContacts.vwCompanyContactsDataTable();
            
            try
            {
                // The fetch fills dtbCompanyContacts by ref, and its bool becomes the return
                // value.
                blnRetVal = objbllPerson.GetContactsByCompany(vintPKCompany, ref dtbCompanyContacts);

                // An empty result disables the control and leaves its old items. Nothing here
                // enables it again, so after a later call that finds contacts it stays disabled
                // unless the caller enables it.
                if (dtbCompanyContacts.Rows.Count > 0) {

                    // The rows are copied into a list instead of binding the table, so the shown
                    // name can join two columns.
                    foreach (DORVAVO.Datasets.Extended.dstxCompanyContacts.vwCompanyContactsRow dr in dtbCompanyContacts.Rows)
                    {
                        // lngPKPerson is turned into text, so SelectedValue is a string that must
                        // be parsed before it is used as an int key.
                        objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(dr.lngPKPerson.ToString(), dr.strForenames + " " + dr.strSurname);
                        lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                    }
                    
                    // The list is bound before the member names, so it is laid out once more when
                    // strName is applied.
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    
                } else {
                    // Disabling does not clear the items, so the previous company's contacts stay
                    // visible but cannot be chosen.
                    vobjCombo.cboControl.Enabled = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds activity types, showing strActivityTypeName with lngPKLUActivityType as the value.
        /// An empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateLUActivityTypes(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsLUActivityType objbllLUActivityType = new BRASAVEL.clsLUActivityType();
            DORVAVO.clsDALLUActivityType objdalLUActivityType = new DORVAVO.clsDALLUActivityType();
            DORVAVO.Datasets.Extended.dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsDataTable dtbLUActivityTypeKeyFields = new DORVAVO.Datasets.Extended.dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsDataTable();

            try
            {
                // The return value is the fetch result. The binding depends only on the row count
                // below.
                blnRetVal = objbllLUActivityType.GetLUActivityTypeRowsForKeyFields(ref dtbLUActivityTypeKeyFields);

                //Populated first
                if (dtbLUActivityTypeKeyFields.Rows.Count > 0)
                {
                    // DataSource is set first, so ValueMember must resolve against this table when
                    // it is assigned.
                    vobjCombo.cboControl.DataSource = dtbLUActivityTypeKeyFields;
                    DORVAVO.Datasets.Extended.dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsRow)dtbLUActivityTypeKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKLUActivityType";
                    vobjCombo.cboControl.DisplayMember = "strActivityTypeName";
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }
        
        /// <summary>
        /// Binds pay frequencies from the lookup table, showing strPayFrequency with
        /// lngPKLUPayFrequency as the value. An empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateLUPayFrequencys(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsLUPayFrequency objbllLUPayFrequency = new BRASAVEL.clsLUPayFrequency();
            DORVAVO.clsDALLUPayFrequency objdalLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtbLUPayFrequencyKeyFields = new DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();

            try
            {
                blnRetVal = objbllLUPayFrequency.GetLUPayFrequencyRowsForKeyFields(ref dtbLUPayFrequencyKeyFields);

                //Populated first
                if (dtbLUPayFrequencyKeyFields.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)dtbLUPayFrequencyKeyFields.Rows[0];

                    // The member names come before DataSource, so the list is laid out once with
                    // pay-frequency text.
                    vobjCombo.cboControl.ValueMember = "lngPKLUPayFrequency";
                    vobjCombo.cboControl.DisplayMember = "strPayFrequency";
                    vobjCombo.cboControl.DataSource = dtbLUPayFrequencyKeyFields;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Offers only four-weekly and monthly. The ids are the PayFrequency values cast to int and
        /// written as strings, so SelectedValue must be parsed before it is cast back to
        /// PayFrequency.
        /// </summary>
        public bool PopulateLUPayFrequencys4WeeklyAndMonthly(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
                       
            try
            {                                               
                // Four-weekly is added first, so it is the initial selection after binding.
                GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(  ((int)GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly).ToString(), "4-weekly");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(((int)GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly).ToString(), "Monthly");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // DataSource is set before the member names, so the two entries are re-laid out
                // once strName is applied.
                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }
        
        /// <summary>
        /// Binds sections, showing strSection with lngPKSection as the value. An empty fetch leaves
        /// the control unchanged.
        /// </summary>
        public bool PopulateSections(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsSection objbllSection = new BRASAVEL.clsSection();
            DORVAVO.clsDALSection objdalSection = new DORVAVO.clsDALSection();
            DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsDataTable dtbSectionKeyFields = new DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsDataTable();

            try
            {
                blnRetVal = objbllSection.GetSectionRowsForKeyFields(ref dtbSectionKeyFields);

                // Only a non-empty table is bound. The fetch's bool is returned either way.
                if (dtbSectionKeyFields.Rows.Count > 0)
                {
                    vobjCombo.cboControl.DataSource = dtbSectionKeyFields;
                    DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsRow)dtbSectionKeyFields.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKSection";
                    vobjCombo.cboControl.DisplayMember = "strSection";
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds sections and, only when some were found, inserts All Sections with id 0 at
        /// position 0 and selects it. With no sections the control keeps its old contents and gets
        /// no catch-all entry.
        /// </summary>
        public bool PopulateSectionsWithAllSectionsItem(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsSection objbllSection = new BRASAVEL.clsSection();
            DORVAVO.clsDALSection objdalSection = new DORVAVO.clsDALSection();
            DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsDataTable dtbSection = new DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsDataTable();

            try
            {
                blnRetVal = objbllSection.GetSectionRowsForKeyFields(ref dtbSection);

                // The catch-all is added inside this check, so an empty fetch produces neither a
                // binding nor an All Sections entry.
                if (dtbSection.Rows.Count > 0)
                {
                    vobjCombo.cboControl.DataSource = dtbSection;
                    DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsRow dr = (DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsRow)dtbSection.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKSection";
                    vobjCombo.cboControl.DisplayMember = "strSection";
                    //Additional option
                    DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsRow objrow = (DORVAVO.Datasets.Extended.dstxSectionKeyFields.vwSectionKeyFieldsRow)dtbSection.NewRow();
                    //Add an additional row for All Sections
                    
                    objrow.lngPKSection = 0;
                    // The row id 0 is set just above. Together they are what SelectedValue and the
                    // shown text return for the catch-all.
                    objrow.strSection = "All Sections";

                    // Inserted after binding, so it reaches the control through the bound default
                    // view.
                    dtbSection.Rows.InsertAt(objrow, 0);
                    // Selected without a count check. That is safe because this block runs only
                    // with fetched rows plus the inserted one.
                    vobjCombo.cboControl.SelectedIndex = 0;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds the AE groups of company vlngFKCompany, showing strAEGroup with lngPKAEGroup as
        /// the value. With no groups the control keeps its earlier list.
        /// </summary>
        public bool PopulateAEGroup(clsComboBox vobjCombo, int vlngFKCompany)
        {
            bool blnRetVal = true;

            BRASAVEL.clsAEGroup objbllAEGroup = new BRASAVEL.clsAEGroup();
            DORVAVO.clsDALAEGroup objdalAEGroup = new DORVAVO.clsDALAEGroup();
            DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable dtbAEGroup = new DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable();

            try
            {
                // The company id is passed first and the table by ref. Its bool is the return
                // value.
                blnRetVal = objbllAEGroup.GetRowsByFKCompany(vlngFKCompany, ref dtbAEGroup);

                if (dtbAEGroup.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow dr = (DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupRow)dtbAEGroup.Rows[0];

                    // The member names come before DataSource, so the groups are laid out once
                    // with their names.
                    vobjCombo.cboControl.ValueMember = "lngPKAEGroup";
                    vobjCombo.cboControl.DisplayMember = "strAEGroup";
                    vobjCombo.cboControl.DataSource = dtbAEGroup;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds the payment sources of company vlngFKCompany, showing strPaymentSource with
        /// lngPKPaymentSource as the value. An empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulatePaymentSource(clsComboBox vobjCombo, int vlngFKCompany)
        {
            bool blnRetVal = true; 

            BRASAVEL.clsPaymentSource objbllPaymentSource = new BRASAVEL.clsPaymentSource();
            DORVAVO.clsDALPaymentSource objdalPaymentSource = new DORVAVO.clsDALPaymentSource();
            DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable dtbPaymentSource= new DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceDataTable();

            try
            {
                // The fetch result is returned regardless of the row count checked below.
                blnRetVal = objbllPaymentSource.GetRowsByFKCompany(vlngFKCompany, ref dtbPaymentSource);

                if (dtbPaymentSource.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow dr = (DORVAVO.Datasets.Standard.dstPaymentSource.tblPaymentSourceRow)dtbPaymentSource.Rows[0];

                    vobjCombo.cboControl.ValueMember = "lngPKPaymentSource";
                    vobjCombo.cboControl.DisplayMember = "strPaymentSource";
                    vobjCombo.cboControl.DataSource = dtbPaymentSource;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }
        
        /// <summary>
        /// Lists seven worker-count bands with the single-letter ids a to g in ascending order.
        /// SetNESTNumberOfWorkersInSchemeValue selects among them by those letters, so this method
        /// must run first on the same control.
        /// </summary>
        public bool PopulateNESTNumberOfWorkersInScheme(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();

            try
            {
                // Band "a" covers 1 to 4. The setter below also maps a count of 0 to this letter.
                GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("a", "1 to 4");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("b", "5 to 49");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("c", "50 to 249");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("d", "250 to 499");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("e", "500 to 999");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("f", "1000 to 4999");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // "g" is open-ended, so every count of 5000 or more selects it.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("g", "5000 and above");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // DataSource is set before ValueMember. Selecting by letter works only once
                // ValueMember is strID.
                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Counts the company's employees who are not subcontractors and selects the matching band
        /// letter, following the labels of PopulateNESTNumberOfWorkersInScheme. Example: 120
        /// employees fall in 50 to 249 and select "c".
        /// </summary>
        public bool SetNESTNumberOfWorkersInSchemeValue(clsComboBox vobjCombo, int vlngFKCompany)
        {  
            bool blnRetVal = true; 
            int intEmployeeCount = 0;
            string strSQL = "";

            BRASAVEL.clsDynamicSQL objbllDynamicSQL = new BRASAVEL.clsDynamicSQL();
            System.Data.DataTable dtbDynamicSQL = new System.Data.DataTable();

            try
            {
                //get the employee count, exclude subcontractors
                strSQL = "SELECT COUNT(lngPKEmployee) AS 'EmpCount' FROM tblEmployee WHERE lngFKCompany = '" + vlngFKCompany + "' AND blnSubcontractor = 'False'";

                // GetDynamicSQL fills the table by ref. COUNT returns one row whose value SQL
                // Server types as int, which matches the Field<int> read below.
                if (objbllDynamicSQL.GetDynamicSQL(ref dtbDynamicSQL, strSQL))
                {
                    // EmpCount is the column alias given in the query text, so renaming one
                    // requires renaming the other.
                    intEmployeeCount = dtbDynamicSQL.Rows[0].Field<int>("EmpCount");
                } else {
                    // When the query reports failure the count stays 0, and that selects band "a".
                    intEmployeeCount = 0;
                }
                              
                //set NESTNumberOfWorkersInScheme for company
                if (intEmployeeCount <= 4)
                {
                    // A count of 4 or less, including 0 after a failed query, selects "a".
                    vobjCombo.cboControl.SelectedValue = "a";
                }
                else if ((intEmployeeCount >= 5) && (intEmployeeCount <= 49))
                {
                    // Each later test checks its lower bound again. The ranges still join with no
                    // gap, because every count below the lower bound was taken by an earlier
                    // branch.
                    vobjCombo.cboControl.SelectedValue = "b";
                }
                else if ((intEmployeeCount >= 50) && (intEmployeeCount <= 249))
                {
                    vobjCombo.cboControl.SelectedValue = "c";
                }
                else if ((intEmployeeCount >= 250) && (intEmployeeCount <= 499))
                {
                    vobjCombo.cboControl.SelectedValue = "d";
                }
                else if ((intEmployeeCount >= 500) && (intEmployeeCount <= 999))
                {
                    vobjCombo.cboControl.SelectedValue = "e";
                }
                else if ((intEmployeeCount >= 1000) && (intEmployeeCount <= 4999))
                {
                    vobjCombo.cboControl.SelectedValue = "f";
                }
                else if (intEmployeeCount >= 5000)
                {
                    // The ranges cover every int, so exactly one branch runs. Setting
                    // SelectedValue finds the entry whose strID equals the letter.
                    vobjCombo.cboControl.SelectedValue = "g";
                }

            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            // True whenever no exception occurs. Whether the query succeeded shows only in which
            // band was chosen.
            return blnRetVal;
        }

        /// <summary>
        /// Offers four rescheduling choices whose ids are enum member names from ToString, not
        /// numbers. SelectedValue is therefore a name such as Move_Back and must be parsed by name
        /// to get the ActivityRescheduleAction back.
        /// </summary>
        public bool PopulateRecurringScheduleAction(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            
            try
            {
                // The long labels are only display text. Renaming an enum member changes the
                // stored id, because the id is the member's name.
                GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID( GalneRen.WorkManagement.Enums.ActivityRescheduleAction.Do_Nothing.ToString() , "As Defined. Leave Activity Due Date on Non-Working Day");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(  GalneRen.WorkManagement.Enums.ActivityRescheduleAction.Move_Back.ToString(), "As Defined. Move Activity Back to First Working Day After Due Date");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(  GalneRen.WorkManagement.Enums.ActivityRescheduleAction.Bring_Forward.ToString(), "As Defined. Bring Activity Forward to First Working Day Before Due Date");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // The payslip-linked choice is last. PopulatePositionRelativeToPayslipDate
                // supplies the offsets that go with it.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(  GalneRen.WorkManagement.Enums.ActivityRescheduleAction.Move_Relative_To_Payslip_Date.ToString(), "Linked to Payslip Date. Move Relative to Payslip Date");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // DataSource is set before the member names, so the four entries are laid out
                // again with strName.
                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName"; ;
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Offers day offsets from -30 to +7 around the payslip date, 38 entries in all. The ids
        /// are signed numbers written as strings. Positive ids have no plus sign although their
        /// labels do, so id "3" is shown as "+3 Days".
        /// </summary>
        public bool PopulatePositionRelativeToPayslipDate(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();

            try
            {
                // The list starts at the most negative offset, so -30 is the initial selection
                // after binding.
                GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-30","-30 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-29","-29 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-28","-28 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-27","-27 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-26","-26 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-25","-25 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-24","-24 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-23","-23 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-22","-22 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-21","-21 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-20","-20 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-19","-19 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-18","-18 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-17","-17 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-16","-16 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-15","-15 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-14","-14 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-13","-13 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-12","-12 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-11","-11 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-10","-10 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-9","-9 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-8","-8 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-7","-7 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-6","-6 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-5","-5 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-4","-4 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-3","-3 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-2","-2 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // Only -1 and +1 use the singular Day label. Every other non-zero offset says
                // Days.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("-1", "-1 Day");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // Id "0" is labelled Payslip Date rather than "0 Days", so it is the only entry
                // whose label has no number.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("0", "Payslip Date");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // Positive ids are bare digits, so parsing SelectedValue with int.Parse gives 1 to
                // 7 directly.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("1", "+1 Day");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("2", "+2 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("3", "+3 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("4", "+4 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("5", "+5 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("6", "+6 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("7", "+7 Days");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // DataSource is set before the member names, so the 38 entries are laid out a
                // second time once strName is applied.
                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds titles from the lookup table, showing strTitle with lngPKLUTitle as the value. An
        /// empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateTitles(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsLUTitle objLUTitle = new BRASAVEL.clsLUTitle();
            DORVAVO.Datasets.Standard.dstLUTitle.tblLUTitleDataTable dtbLUTitle = new DORVAVO.Datasets.Standard.dstLUTitle.tblLUTitleDataTable();

            try
            {
                // The fetch fills the table by ref, and its bool is returned even when no rows
                // come back.
                blnRetVal = objLUTitle.GetLUTitleRows(ref dtbLUTitle);
                
                if (dtbLUTitle.Rows.Count > 0)
                {
                    vobjCombo.cboControl.DataSource = dtbLUTitle;
                    vobjCombo.cboControl.ValueMember = "lngPKLUTitle";
                    vobjCombo.cboControl.DisplayMember = "strTitle";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Appends 245 country names straight to Items, with no ids and no Clear, so a second call
        /// on the same control lists every country twice. The control must not have a DataSource,
        /// because a bound ComboBox rejects Items.Add.
        /// </summary>
        public bool PopulateCountries(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            try
            {
                // The items keep the order of these calls. The Sorted property is not changed
                // here, and the text of the selected item is the only value a caller can read
                // back.
                vobjCombo.cboControl.Items.Add("Afghanistan");
                vobjCombo.cboControl.Items.Add("Aland Islands");
                vobjCombo.cboControl.Items.Add("Albania");
                vobjCombo.cboControl.Items.Add("Algeria");
                vobjCombo.cboControl.Items.Add("American Samoa");
                vobjCombo.cboControl.Items.Add("Andorra");
                vobjCombo.cboControl.Items.Add("Angola");
                vobjCombo.cboControl.Items.Add("Anguilla");
                vobjCombo.cboControl.Items.Add("Antarctica");
                vobjCombo.cboControl.Items.Add("Antigua and Barbuda");
                vobjCombo.cboControl.Items.Add("Argentina");
                vobjCombo.cboControl.Items.Add("Armenia");
                vobjCombo.cboControl.Items.Add("Aruba");
                vobjCombo.cboControl.Items.Add("Australia");
                vobjCombo.cboControl.Items.Add("Austria");
                vobjCombo.cboControl.Items.Add("Azerbaijan");
                vobjCombo.cboControl.Items.Add("Bahamas");
                vobjCombo.cboControl.Items.Add("Bahrain");
                vobjCombo.cboControl.Items.Add("Bangladesh");
                vobjCombo.cboControl.Items.Add("Barbados");
                vobjCombo.cboControl.Items.Add("Belarus");
                vobjCombo.cboControl.Items.Add("Belgium");
                vobjCombo.cboControl.Items.Add("Belize");
                vobjCombo.cboControl.Items.Add("Benin");
                vobjCombo.cboControl.Items.Add("Bermuda");
                vobjCombo.cboControl.Items.Add("Bhutan");
                vobjCombo.cboControl.Items.Add("Bolivia");
                vobjCombo.cboControl.Items.Add("Bonaire Sint Eustatius and Saba");
                vobjCombo.cboControl.Items.Add("Bosnia and Herzegovina");
                vobjCombo.cboControl.Items.Add("Botswana");
                vobjCombo.cboControl.Items.Add("Bouvet Island");
                vobjCombo.cboControl.Items.Add("Brazil");
                vobjCombo.cboControl.Items.Add("British Indian Ocean Territory");
                vobjCombo.cboControl.Items.Add("British Virgin Islands");
                vobjCombo.cboControl.Items.Add("Brunei");
                vobjCombo.cboControl.Items.Add("Bulgaria");
                vobjCombo.cboControl.Items.Add("Burkina Faso");
                vobjCombo.cboControl.Items.Add("Burundi");
                vobjCombo.cboControl.Items.Add("Cambodia");
                vobjCombo.cboControl.Items.Add("Cameroon");
                vobjCombo.cboControl.Items.Add("Canada");
                vobjCombo.cboControl.Items.Add("Cape Verde");
                vobjCombo.cboControl.Items.Add("Cayman Islands");
                vobjCombo.cboControl.Items.Add("Central African Republic");
                vobjCombo.cboControl.Items.Add("Chad");
                vobjCombo.cboControl.Items.Add("Chile");
                vobjCombo.cboControl.Items.Add("China");
                vobjCombo.cboControl.Items.Add("Christmas Island");
                vobjCombo.cboControl.Items.Add("Cocos (Keeling) Islands");
                vobjCombo.cboControl.Items.Add("Colombia");
                vobjCombo.cboControl.Items.Add("Comoros");
                vobjCombo.cboControl.Items.Add("Congo");
                vobjCombo.cboControl.Items.Add("Cook Islands");
                vobjCombo.cboControl.Items.Add("Costa Rica");
                vobjCombo.cboControl.Items.Add("Croatia");
                vobjCombo.cboControl.Items.Add("Cuba");
                vobjCombo.cboControl.Items.Add("Curacao");
                vobjCombo.cboControl.Items.Add("Cyprus");
                vobjCombo.cboControl.Items.Add("Czech Republic");
                vobjCombo.cboControl.Items.Add("Democratic People's Republic of Korea");
                vobjCombo.cboControl.Items.Add("Denmark");
                vobjCombo.cboControl.Items.Add("Djibouti");
                vobjCombo.cboControl.Items.Add("Dominica");
                vobjCombo.cboControl.Items.Add("Dominican Republic");
                vobjCombo.cboControl.Items.Add("East Timor");
                vobjCombo.cboControl.Items.Add("Ecuador");
                vobjCombo.cboControl.Items.Add("Egypt");
                vobjCombo.cboControl.Items.Add("El Salvador");
                vobjCombo.cboControl.Items.Add("Equatorial Guinea");
                vobjCombo.cboControl.Items.Add("Eritrea");
                vobjCombo.cboControl.Items.Add("Estonia");
                vobjCombo.cboControl.Items.Add("Ethiopia");
                vobjCombo.cboControl.Items.Add("Falkland Islands");
                vobjCombo.cboControl.Items.Add("Faroe Islands");
                vobjCombo.cboControl.Items.Add("Fiji");
                vobjCombo.cboControl.Items.Add("Finland");
                vobjCombo.cboControl.Items.Add("France");
                vobjCombo.cboControl.Items.Add("French Guiana");
                vobjCombo.cboControl.Items.Add("French Polynesia");
                vobjCombo.cboControl.Items.Add("French Southern Territories");
                vobjCombo.cboControl.Items.Add("Gabon");
                vobjCombo.cboControl.Items.Add("Gambia");
                vobjCombo.cboControl.Items.Add("Georgia");
                vobjCombo.cboControl.Items.Add("Germany");
                vobjCombo.cboControl.Items.Add("Ghana");
                vobjCombo.cboControl.Items.Add("Gibraltar");
                vobjCombo.cboControl.Items.Add("Greece");
                vobjCombo.cboControl.Items.Add("Greenland");
                vobjCombo.cboControl.Items.Add("Grenada");
                vobjCombo.cboControl.Items.Add("Guadeloupe");
                vobjCombo.cboControl.Items.Add("Guam");
                vobjCombo.cboControl.Items.Add("Guatemala");
                vobjCombo.cboControl.Items.Add("Guinea");
                vobjCombo.cboControl.Items.Add("Guinea-Bissau");
                vobjCombo.cboControl.Items.Add("Guyana");
                vobjCombo.cboControl.Items.Add("Haiti");
                vobjCombo.cboControl.Items.Add("Heard Island and Mcdonald Islands");
                vobjCombo.cboControl.Items.Add("Honduras");
                vobjCombo.cboControl.Items.Add("Hong Kong");
                vobjCombo.cboControl.Items.Add("Hungary");
                vobjCombo.cboControl.Items.Add("Iceland");
                vobjCombo.cboControl.Items.Add("India");
                vobjCombo.cboControl.Items.Add("Indonesia");
                vobjCombo.cboControl.Items.Add("Iran");
                vobjCombo.cboControl.Items.Add("Iraq");
                vobjCombo.cboControl.Items.Add("Ireland");
                vobjCombo.cboControl.Items.Add("Israel");
                vobjCombo.cboControl.Items.Add("Italy");
                vobjCombo.cboControl.Items.Add("Ivory Coast");
                vobjCombo.cboControl.Items.Add("Jamaica");
                vobjCombo.cboControl.Items.Add("Japan");
                vobjCombo.cboControl.Items.Add("Jordan");
                vobjCombo.cboControl.Items.Add("Kazakhstan");
                vobjCombo.cboControl.Items.Add("Kenya");
                vobjCombo.cboControl.Items.Add("Kiribati");
                vobjCombo.cboControl.Items.Add("Kuwait");
                vobjCombo.cboControl.Items.Add("Kyrgyzstan");
                vobjCombo.cboControl.Items.Add("Laos");
                vobjCombo.cboControl.Items.Add("Latvia");
                vobjCombo.cboControl.Items.Add("Lebanon");
                vobjCombo.cboControl.Items.Add("Lesotho");
                vobjCombo.cboControl.Items.Add("Liberia");
                vobjCombo.cboControl.Items.Add("Libya");
                vobjCombo.cboControl.Items.Add("Liechtenstein");
                vobjCombo.cboControl.Items.Add("Lithuania");
                vobjCombo.cboControl.Items.Add("Luxembourg");
                vobjCombo.cboControl.Items.Add("Macao");
                vobjCombo.cboControl.Items.Add("Macedonia");
                vobjCombo.cboControl.Items.Add("Madagascar");
                vobjCombo.cboControl.Items.Add("Malawi");
                vobjCombo.cboControl.Items.Add("Malaysia");
                vobjCombo.cboControl.Items.Add("Maldives");
                vobjCombo.cboControl.Items.Add("Mali");
                vobjCombo.cboControl.Items.Add("Malta");
                vobjCombo.cboControl.Items.Add("Marshall Islands");
                vobjCombo.cboControl.Items.Add("Martinique");
                vobjCombo.cboControl.Items.Add("Mauritania");
                vobjCombo.cboControl.Items.Add("Mauritius");
                vobjCombo.cboControl.Items.Add("Mayotte");
                vobjCombo.cboControl.Items.Add("Mexico");
                vobjCombo.cboControl.Items.Add("Micronesia");
                vobjCombo.cboControl.Items.Add("Moldova");
                vobjCombo.cboControl.Items.Add("Monaco");
                vobjCombo.cboControl.Items.Add("Mongolia");
                vobjCombo.cboControl.Items.Add("Montenegro");
                vobjCombo.cboControl.Items.Add("Montserrat");
                vobjCombo.cboControl.Items.Add("Morocco");
                vobjCombo.cboControl.Items.Add("Mozambique");
                vobjCombo.cboControl.Items.Add("Myanmar");
                vobjCombo.cboControl.Items.Add("Namibia");
                vobjCombo.cboControl.Items.Add("Nauru");
                vobjCombo.cboControl.Items.Add("Nepal");
                vobjCombo.cboControl.Items.Add("New Caledonia");
                vobjCombo.cboControl.Items.Add("New Zealand");
                vobjCombo.cboControl.Items.Add("Nicaragua");
                vobjCombo.cboControl.Items.Add("Niger");
                vobjCombo.cboControl.Items.Add("Nigeria");
                vobjCombo.cboControl.Items.Add("Niue");
                vobjCombo.cboControl.Items.Add("Norfolk Island");
                vobjCombo.cboControl.Items.Add("Northern Mariana Islands");
                vobjCombo.cboControl.Items.Add("Norway");
                vobjCombo.cboControl.Items.Add("Oman");
                vobjCombo.cboControl.Items.Add("Pakistan");
                vobjCombo.cboControl.Items.Add("Palau");
                vobjCombo.cboControl.Items.Add("Palestine");
                vobjCombo.cboControl.Items.Add("Panama");
                vobjCombo.cboControl.Items.Add("Papua New Guinea");
                vobjCombo.cboControl.Items.Add("Paraguay");
                vobjCombo.cboControl.Items.Add("Peru");
                vobjCombo.cboControl.Items.Add("Philippines");
                vobjCombo.cboControl.Items.Add("Pitcairn");
                vobjCombo.cboControl.Items.Add("Poland");
                vobjCombo.cboControl.Items.Add("Portugal");
                vobjCombo.cboControl.Items.Add("Puerto Rico");
                vobjCombo.cboControl.Items.Add("Qatar");
                vobjCombo.cboControl.Items.Add("Republic of Korea");
                vobjCombo.cboControl.Items.Add("Reunion");
                vobjCombo.cboControl.Items.Add("Romania");
                vobjCombo.cboControl.Items.Add("Russian Federation");
                vobjCombo.cboControl.Items.Add("Rwanda");
                vobjCombo.cboControl.Items.Add("Saint Barthelemy");
                vobjCombo.cboControl.Items.Add("Saint Helena Ascension and Tristan Da Cunha");
                vobjCombo.cboControl.Items.Add("Saint Kitts and Nevis");
                vobjCombo.cboControl.Items.Add("Saint Lucia");
                vobjCombo.cboControl.Items.Add("Saint Martin (French part)");
                vobjCombo.cboControl.Items.Add("Saint Pierre and Miquelon");
                vobjCombo.cboControl.Items.Add("Saint Vincent and the Grenadines");
                vobjCombo.cboControl.Items.Add("Samoa");
                vobjCombo.cboControl.Items.Add("San Marino");
                vobjCombo.cboControl.Items.Add("Sao Tome and Principe");
                vobjCombo.cboControl.Items.Add("Saudi Arabia");
                vobjCombo.cboControl.Items.Add("Senegal");
                vobjCombo.cboControl.Items.Add("Serbia");
                vobjCombo.cboControl.Items.Add("Seychelles");
                vobjCombo.cboControl.Items.Add("Sierra Leone");
                vobjCombo.cboControl.Items.Add("Sint Maarten (Dutch part)");
                vobjCombo.cboControl.Items.Add("Slovak Republic ");
                vobjCombo.cboControl.Items.Add("Slovenia");
                vobjCombo.cboControl.Items.Add("Solomon Islands");
                vobjCombo.cboControl.Items.Add("Somalia");
                vobjCombo.cboControl.Items.Add("South Africa");
                vobjCombo.cboControl.Items.Add("South Georgia and the South Sandwich Islands");
                vobjCombo.cboControl.Items.Add("South Sudan");
                vobjCombo.cboControl.Items.Add("Spain");
                vobjCombo.cboControl.Items.Add("Sri Lanka");
                vobjCombo.cboControl.Items.Add("Sudan");
                vobjCombo.cboControl.Items.Add("Suriname");
                vobjCombo.cboControl.Items.Add("Svalbard and Jan Mayen");
                vobjCombo.cboControl.Items.Add("Swaziland");
                vobjCombo.cboControl.Items.Add("Sweden");
                vobjCombo.cboControl.Items.Add("Switzerland");
                vobjCombo.cboControl.Items.Add("Syria");
                vobjCombo.cboControl.Items.Add("Taiwan");
                vobjCombo.cboControl.Items.Add("Tajikistan");
                vobjCombo.cboControl.Items.Add("Tanzania");
                vobjCombo.cboControl.Items.Add("Thailand");
                vobjCombo.cboControl.Items.Add("The Democratic Republic of the Congo");
                vobjCombo.cboControl.Items.Add("The Netherlands");
                vobjCombo.cboControl.Items.Add("Togo");
                vobjCombo.cboControl.Items.Add("Tokelau");
                vobjCombo.cboControl.Items.Add("Tonga");
                vobjCombo.cboControl.Items.Add("Trinidad and Tobago");
                vobjCombo.cboControl.Items.Add("Tunisia");
                vobjCombo.cboControl.Items.Add("Turkey");
                vobjCombo.cboControl.Items.Add("Turkmenistan");
                vobjCombo.cboControl.Items.Add("Turks & Caicos Islands");
                vobjCombo.cboControl.Items.Add("Tuvalu");
                vobjCombo.cboControl.Items.Add("U.S. Virgin Islands");
                vobjCombo.cboControl.Items.Add("Uganda");
                vobjCombo.cboControl.Items.Add("Ukraine");
                vobjCombo.cboControl.Items.Add("United Arab Emirates");
                vobjCombo.cboControl.Items.Add("United Kingdom");
                vobjCombo.cboControl.Items.Add("United States");
                vobjCombo.cboControl.Items.Add("United States Minor Outlying Islands");
                vobjCombo.cboControl.Items.Add("Uruguay");
                vobjCombo.cboControl.Items.Add("Uzbekistan");
                vobjCombo.cboControl.Items.Add("Vanuatu");
                vobjCombo.cboControl.Items.Add("Vatican City");
                vobjCombo.cboControl.Items.Add("Venezuela");
                vobjCombo.cboControl.Items.Add("Vietnam");
                vobjCombo.cboControl.Items.Add("Wallis and Futuna");
                vobjCombo.cboControl.Items.Add("Western Sahara");
                vobjCombo.cboControl.Items.Add("Yemen");
                vobjCombo.cboControl.Items.Add("Zambia");
                vobjCombo.cboControl.Items.Add("Zimbabwe");
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            // True when every Add succeeded. A bound control makes the first Add throw, and the
            // catch below throws that on.
            return blnRetVal;
        }

        /// <summary>
        /// Binds the rows returned by the bureau fetch from the contact table, showing
        /// strCompanyName with lngPKContact as the value. An empty fetch leaves the control
        /// unchanged.
        /// </summary>
        public bool PopulateBureaus(clsComboBox vobjCombo)
        {                      
            bool blnRetVal = true;

            BRASAVEL.clsContact objBureau = new BRASAVEL.clsContact();
            DORVAVO.Datasets.Standard.dstContact.tblContactDataTable dtbBureau = new DORVAVO.Datasets.Standard.dstContact.tblContactDataTable();

            try
            {
                // The fetch result is returned whatever the row count.
                blnRetVal = objBureau.GetContactBureauRows(ref dtbBureau);
                
                if (dtbBureau.Rows.Count > 0) {
                    vobjCombo.cboControl.DataSource = dtbBureau;
                    vobjCombo.cboControl.DisplayMember = "strCompanyName";
                    vobjCombo.cboControl.ValueMember  = "lngPKContact";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds the AE pension funds of company vintFKCompany and preselects the company's own
        /// scheme. When the fund fetch fails, a single "(None)" item is added instead.
        /// </summary>
        public bool PopulateAEPensionFundsForCompany(clsComboBox vobjCombo, int vintFKCompany)
        {
            bool blnRetVal = true;

            BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable objdtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();

            BRASAVEL.clsCompany objCompany = new BRASAVEL.clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtbCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();

            try
            {
                // The fund fetch's bool decides the outer branch and becomes the return value.
                blnRetVal = objPensionFund.GetPensionFundsAEByCompany(vintFKCompany, ref dtbPensionFund);

                // The company row is fetched only after the fund fetch succeeds. If that second
                // fetch returns false, the control is left untouched and true is still returned
                // from the first fetch.
                if (blnRetVal)
                {
                    // The company's row is needed only for the preselection on the next lines.
                    if (objCompany.GetCompanyRow(vintFKCompany, ref dtbCompany))
                    {
                        // A successful fetch with no funds falls to the "(None)" branch, as a
                        // failed fund fetch does.
                        if (dtbPensionFund.Rows.Count > 0)
                        {
                            vobjCombo.cboControl.ValueMember = "lngPKPensionFund";
                            vobjCombo.cboControl.DisplayMember = "strPensionFundName";
                            vobjCombo.cboControl.DataSource = dtbPensionFund;
                            // Preselects the fund whose lngPKPensionFund equals the company's
                            // lngFKAEPensionSchemeType. dtbCompany[0] is the row the company fetch
                            // returned.
                            vobjCombo.cboControl.SelectedValue = dtbCompany[0].lngFKAEPensionSchemeType;

                        } else {
                            // Items.Add works only while the control has no DataSource, so this
                            // fallback expects a control that has not been bound.
                            // PopulatePensionFundsForCompany clears DataSource first for this
                            // reason.
                            vobjCombo.cboControl.Items.Add("(None)");
                            vobjCombo.cboControl.Text = "(None)";
                        }
                    }
                }
                else {
                    // Reached when the fund fetch itself returns false. The control then shows
                    // "(None)" and the method returns false.
                    vobjCombo.cboControl.Items.Add("(None)");
                    vobjCombo.cboControl.Text = "(None)";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds the funds that match beneficiary type vstrBeneficiaryTypeDescription for company
        /// vintFKCompany, showing strPensionFundName with lngPKPensionFund as the value.
        /// </summary>
        public bool PopulatePensionFundsByBeneficiaryForCompany(clsComboBox vobjCombo, string vstrBeneficiaryTypeDescription, int vintFKCompany)
        {
            bool blnRetVal = true;

            BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable objdtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();

            try
            {

                // The description and company id are passed to the fetch. Its bool is returned
                // whether or not rows came back.
                blnRetVal = objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany(vstrBeneficiaryTypeDescription, vintFKCompany, ref dtbPensionFund);

                if (dtbPensionFund.Rows.Count > 0)
                {
                    vobjCombo.cboControl.DataSource = dtbPensionFund;
                    vobjCombo.cboControl.ValueMember = "lngPKPensionFund";
                    vobjCombo.cboControl.DisplayMember = "strPensionFundName";
                }
                else
                {
                    // Items.Add needs an unbound control, so this fallback works only when the
                    // control has no DataSource yet.
                    vobjCombo.cboControl.Items.Add("(None)");
                    vobjCombo.cboControl.Text = "(None)";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }
        
        /// <summary>
        /// Binds the company's AE pension funds with no preselection. An empty result clears the
        /// control's binding and shows "(None)".
        /// </summary>
        public bool PopulatePensionFundsForCompany(clsComboBox vobjCombo, int vintFKCompany)
        {
            bool blnRetVal = true;

            BRASAVEL.clsPensionFund objPensionFund = new BRASAVEL.clsPensionFund();
            DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable();

            try
            {

                // This is the same fetch PopulateAEPensionFundsForCompany uses, so both methods
                // list the same funds for a company.
                blnRetVal = objPensionFund.GetPensionFundsAEByCompany(vintFKCompany, ref dtbPensionFund);

                if (dtbPensionFund.Rows.Count > 0)
                {
                    vobjCombo.cboControl.DataSource = dtbPensionFund;
                    vobjCombo.cboControl.ValueMember = "lngPKPensionFund";
                    vobjCombo.cboControl.DisplayMember = "strPensionFundName";
                }
                else
                {
                    // DataSource is cleared first because a bound ComboBox rejects changes to
                    // Items. With it null, the "(None)" item can be added and shown.
                    vobjCombo.cboControl.DataSource = null;
                    vobjCombo.cboControl.Items.Add("(None)");
                    vobjCombo.cboControl.Text = "(None)";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }
        
        /// <summary>
        /// Binds every beneficiary, showing strBeneficiary with lngPKBeneficiary as the value. An
        /// empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateBeneficiarys(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsBeneficiary objBeneficiary = new BRASAVEL.clsBeneficiary();
            DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable dtbBeneficiary = new DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable();

            try
            {
                // The fetch result is returned whatever the row count.
                blnRetVal = objBeneficiary.GetBeneficiaryRows(ref dtbBeneficiary);

                if( dtbBeneficiary.Rows.Count > 0 )
                {
                    vobjCombo.cboControl.DataSource     = dtbBeneficiary;
                    vobjCombo.cboControl.ValueMember    = "lngPKBeneficiary";
                    vobjCombo.cboControl.DisplayMember  = "strBeneficiary";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds beneficiary types, showing strBeneficiaryType with lngPKBeneficiaryType as the
        /// value. An empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateBeneficiaryType(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsBeneficiaryType objBeneficiaryType = new BRASAVEL.clsBeneficiaryType();
            DORVAVO.clsDALBeneficiaryType objdalBeneficiaryType = new DORVAVO.clsDALBeneficiaryType();
            DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeDataTable dtbBeneficiaryType = new DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeDataTable();

            try
            {
                // The fetch fills the table by ref, and its bool is returned.
                blnRetVal = objBeneficiaryType.GetBeneficiaryTypeRows(ref dtbBeneficiaryType);

                if (dtbBeneficiaryType.Rows.Count > 0)
                {
                    vobjCombo.cboControl.DataSource = dtbBeneficiaryType;
                    DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeRow dr = (DORVAVO.Datasets.Standard.dstBeneficiaryType.tblBeneficiaryTypeRow)dtbBeneficiaryType.Rows[0];
                    vobjCombo.cboControl.ValueMember = "lngPKBeneficiaryType";
                    vobjCombo.cboControl.DisplayMember = "strBeneficiaryType";
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Unlike PopulatePayPeriods, the start value here is each frequency's own step, so each
        /// list holds only multiples of it. Two-weekly gives 2 to 54 (27 entries), four-weekly 4 to
        /// 56 (14), quarterly 3, 6, 9 and 12, half-yearly 6 and 12, annual just 12, and monthly or
        /// any other frequency 1 to 12.
        /// </summary>
        public bool PopulatePayPeriodsInPayFrequencyIncrements(clsComboBox vobjComboStart, GalneRen.Payroll.Enums.PayFrequency vintenmPayFrequency, clsComboBox vobjComboEnd = null)
        {
            bool blnRetVal = false;
            short intPayPeriodStart = 0;
            short intPayPeriodEnd = 0;

            try
            {
                switch (vintenmPayFrequency)
                {
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 53;
                            break;
                        }
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                        {
                            // Start 2 is also the step, so only even periods appear.
                            intPayPeriodStart = 2;
                            intPayPeriodEnd = 54;
                            break;
                        }
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                        {
                            // Start and step 4 give 4, 8, ... 56.
                            intPayPeriodStart = 4;
                            intPayPeriodEnd = 56;
                            break;
                        }
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                        {
                            // Half-yearly gives two entries, 6 and 12.
                            intPayPeriodStart = 6;
                            intPayPeriodEnd = 12;
                            break;
                        }
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                        {
                            // Quarterly gives four entries, from 3 to 12 in threes.
                            intPayPeriodStart = 3;
                            intPayPeriodEnd = 12;
                            break;
                        }
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                        {
                            // Start and end are both 12, so the loop runs once and the list holds
                            // the single entry "12".
                            intPayPeriodStart = 12;
                            intPayPeriodEnd = 12;
                            break;
                        }
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 12;
                            break;
                        }
                    default:
                        {
                            intPayPeriodStart = 1;
                            intPayPeriodEnd = 12;
                            break;
                        }
                }

                // With an end combo both controls get the same stepped list, so an end period can
                // only take values the start list also offers.
                if (vobjComboEnd == null)
                {
                    PopulateIncrementingValue(vobjComboStart, intPayPeriodStart, intPayPeriodEnd);
                }
                else
                {
                    PopulateIncrementingValue(vobjComboStart, intPayPeriodStart, intPayPeriodEnd);
                    PopulateIncrementingValue(vobjComboEnd, intPayPeriodStart, intPayPeriodEnd);
                }

                blnRetVal = true;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }
            finally
            {
            }

            return blnRetVal;
        }
       
        /// <summary>
        /// Lists 50 letter placeholder tokens with the ids "0" to "49". The display text is the
        /// bracketed token itself, and the id is only its position in the list.
        /// </summary>
        public bool PopulateAutoEnrolmentLetterPlaceholders(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();

            try
            {
                // The ids rise by one per entry in the order written, so inserting a token in the
                // middle would shift the id of every token after it.
                GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("0","[PensionProviderName]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("1","[DeferralDate]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("2","[EnrolmentDate]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("3","[CompanyName]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("4","[CompanyAddress1]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("5","[CompanyAddress2]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("6","[CompanyAddress3]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("7","[CompanyAddress4]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("8","[CompanyPostCode]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("9","[CompanyEmail]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("10","[CompanyTelephone]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("11","[PrimaryContactTitle]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("12","[PrimaryContactForename]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("13","[PrimaryContactSurname]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("14","[PrimaryContactAddress1]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("15","[PrimaryContactAddress2]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("16","[PrimaryContactAddress3]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("17","[PrimaryContactAddress4]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("18","[PrimaryContactPostCode]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("19","[PrimaryContactEmail]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("20","[PrimaryContactTelephone]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("21","[PrimaryContactMobile]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("22","[AutoEnrolmentContactTitle]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("23","[AutoEnrolmentContactForename]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("24","[AutoEnrolmentContactSurname]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("25","[AutoEnrolmentContactAddress1]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("26","[AutoEnrolmentContactAddress2]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("27","[AutoEnrolmentContactAddress3]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("28","[AutoEnrolmentContactAddress4]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("29","[AutoEnrolmentContactPostCode]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("30","[AutoEnrolmentContactEmail]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("31","[AutoEnrolmentContactTelephone]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("32","[AutoEnrolmentContactMobile]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("33","[EmployeeTitle]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("34","[EmployeeForename]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("35","[EmployeeSurname]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("36","[EmployeeAddress1]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("37","[EmployeeAddress2]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("38","[EmployeeAddress3]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("39","[EmployeeAddress4]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("40","[EmployeePostCode]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("41","[EmployeeEmail]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);
                
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("42","[EmployeeTelephone]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // The last seven tokens cover auto-enrolment triggers, thresholds and percentages,
                // bringing the count to 50.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("43","[AutoEnrolmentTriggerMonthly]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("44","[AutoEnrolmentTriggerWeekly]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("45","[AutoEnrolmentTriggerAnnual]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("46","[AutoEnrolmentLowerThresholdWeekly]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("47","[AutoEnrolmentLowerThresholdMonthly]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("48","[AutoEnrolmentEEPercentage]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("49","[AutoEnrolmentERPercentage]");
                lsGenericKeyDataAlphaID.Add(objGenericKeyDataAlphaID);

                // DataSource is set before the member names, so the list is laid out again once
                // strName applies.
                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fills five contact types. The ids are the ContactType values cast to int, and the labels
        /// come from GetContactTypeFromEnum through the shared strVal, which each call overwrites
        /// before the next entry is built. blnRetVal is reassigned by every conversion, so the
        /// method returns the result of the Portal conversion.
        /// </summary>
        public bool PopulateContactType(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();

            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenerickeyData = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.clsGeneric.clsGenericKeyDataAlphaID objGenericKeyDataAlphaID;

            string strVal = "";

            try
            {
                // strVal is passed by ref and read right after the call, so each entry captures
                // the label from its own conversion.
                blnRetVal = objEnumConversion.GetContactTypeFromEnum(GalneRen.Generic.Enums.ContactType.EmailAndPDF, ref strVal);
                // The int overload of the clsGenericKeyDataAlphaID constructor is used here, while
                // other methods pass string ids.
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID((int)(GalneRen.Generic.Enums.ContactType.EmailAndPDF), strVal);                              
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);

                blnRetVal = objEnumConversion.GetContactTypeFromEnum(GalneRen.Generic.Enums.ContactType.Fax, ref strVal);
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID((int)(GalneRen.Generic.Enums.ContactType.Fax), strVal);
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);

                blnRetVal = objEnumConversion.GetContactTypeFromEnum(GalneRen.Generic.Enums.ContactType.Mail, ref strVal);
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID((int)(GalneRen.Generic.Enums.ContactType.Mail), strVal);
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);

                blnRetVal = objEnumConversion.GetContactTypeFromEnum(GalneRen.Generic.Enums.ContactType.Manual, ref strVal);
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID((int)(GalneRen.Generic.Enums.ContactType.Manual), strVal);
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);

                blnRetVal = objEnumConversion.GetContactTypeFromEnum(GalneRen.Generic.Enums.ContactType.Portal, ref strVal);
                objGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID((int)(GalneRen.Generic.Enums.ContactType.Portal), strVal);
                lsGenerickeyData.Add(objGenericKeyDataAlphaID);

                // The member names are set before binding, so the five entries are laid out once
                // with their labels.
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenerickeyData;
                // Index 0 selects EmailAndPDF, the first entry added. The list is never empty, so
                // this cannot fall outside its range.
                vobjCombo.cboControl.SelectedIndex = 0;
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Adds the AccountType enum values themselves as items, so SelectedItem is the enum value
        /// and the control shows its name. Members named RTI, Portal or Pension Sync are left out.
        /// Items are appended with no Clear, so repeated calls duplicate them.
        /// </summary>
        public bool PopulateAccountType(clsComboBox vobjCombo)
        {            
            bool blnRetVal = true;
            
            try
            {
                // Enum.GetValues yields the members in ascending order of their underlying values,
                // so that is the order of the items.
                foreach (GalneRen.Payroll.Enums.AccountType en in Enum.GetValues(typeof(GalneRen.Payroll.Enums.AccountType)))
                {                    
                    // The filter compares member names as text. Renaming a member in the enum
                    // changes whether it is left out.
                    if( ( en.ToString() != "RTI" ) & ( en.ToString() != "Portal") & (en.ToString() != "Pension Sync"))
                    {
                        // Adding the boxed enum value, not a string, lets callers cast
                        // SelectedItem straight back to AccountType.
                        vobjCombo.cboControl.Items.Add(en);
                    }
                }
            }
            catch (System.Exception Exception)
            {                
                throw Exception;
            }

            return blnRetVal;
        }
                
        /// <summary>
        /// Lists every EmailFunction member except NotSet and InvoiceForJob. Each id is the
        /// member's int value and each label comes from GetEmailFunctionFromEnum, and the first
        /// entry is selected.
        /// </summary>
        public bool PopulateEmailFunction(clsComboBox vobjCombo)
        {
            bool blnRetVal = true,blnAdded=false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {   //None = 0, InvoiceForJob = 4 are not required
                foreach ( GalneRen.Payroll.Enums.EmailFunction en in Enum.GetValues(typeof(GalneRen.Payroll.Enums.EmailFunction)))
                {
                    // The empty if-branch skips these two members. Every other member goes through
                    // the else-branch.
                    if ((int)en == (int)(GalneRen.Payroll.Enums.EmailFunction.NotSet) || (int)en == (int)(GalneRen.Payroll.Enums.EmailFunction.InvoiceForJob))
                    {
                    }
                    else
                    {
                        objEnumConversion.GetEmailFunctionFromEnum(en, ref strval);
                        // Convert.ToInt32 takes the member's underlying value, so SelectedValue
                        // holds that number in the form strID gives it.
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                // blnAdded guards the binding, because setting SelectedIndex 0 on an empty list
                // throws. Nothing is bound when every member was skipped.
                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists every Recipient member except None. Each id is the int value and each label comes
        /// from GetRecipientFromEnum, and the first listed member is selected.
        /// </summary>
        public bool PopulateRecipient(clsComboBox vobjCombo)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {   //None = 0 is not required
                foreach (GalneRen.Payroll.Enums.Recipient en in Enum.GetValues(typeof(GalneRen.Payroll.Enums.Recipient)))
                {
                    // Only None is skipped. Every other member, in enum order, becomes an entry.
                    if ((int)en == (int)(GalneRen.Payroll.Enums.Recipient.None))
                    {
                    }
                    else
                    {
                        objEnumConversion.GetRecipientFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                // Binding and selection happen only if at least one member was added, which avoids
                // selecting index 0 on an empty list.
                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        public bool PopulateEmailPlaceholder(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;
            System.Collections.Generic.List<KeyValuePair<string, string>> kvsSourceMember = new List<KeyValuePair<string, string>>();
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();

            try
            {
                // The id is the exact token text, so any code that searches message bodies for it
                // must match this spelling and these brackets.
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@Title]", "[@Title] - Employee Only"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@Forenames]", "[@Forenames] - Employee Only"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@Surname]", "[@Surname] - Employee Only"));
                // From here on the label equals the id, so the shown text and SelectedValue are
                // identical.
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@UserDisplayName]", "[@UserDisplayName]"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@ReportName]", "[@ReportName]"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@CompanyName]", "[@CompanyName]"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@PayPeriodDescription]", "[@PayPeriodDescription]"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID("[@TaxYear]", "[@TaxYear]"));


                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
                // Index 0 selects [@Title]. The list always holds eight entries, so the index is
                // in range.
                vobjCombo.cboControl.SelectedIndex = 0;
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds stored email messages, showing strName with lngPKEmailMessage as the value. An
        /// empty fetch leaves the control unchanged.
        /// </summary>
        public bool PopulateEmailMessages(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsEmailMessage objbllEmailMessage = new BRASAVEL.clsEmailMessage();
            DORVAVO.clsDALEmailMessage objdalEmailMessage = new DORVAVO.clsDALEmailMessage();
            DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageDataTable dtbEmailMessage = new DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageDataTable();


            try
            {
                // The fetch result is returned whatever the row count.
                blnRetVal = objbllEmailMessage.GetEmailMessageRows(ref dtbEmailMessage);

                if (dtbEmailMessage.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow dr = (DORVAVO.Datasets.Standard.dstEmailMessage.tblEmailMessageRow)dtbEmailMessage.Rows[0];

                    // The member names come before DataSource, so the table is laid out once with
                    // message names.
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.ValueMember = "lngPKEmailMessage";
                    vobjCombo.cboControl.DataSource = dtbEmailMessage;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLException)
            {
                blnRetVal = false;
                throw SQLException;
            }
            catch (System.Exception Exception)
            {
                blnRetVal = false;
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists InvoiceMethod members, always leaving out CashWithOrder and leaving out None when
        /// vblnExcludeNoneRecord is true. Labels come from GetInvoiceMethodConstantFromEnum, and
        /// the first entry is selected.
        /// </summary>
        public bool PopulateInvoiceMethod(clsComboBox vobjCombo, bool vblnExcludeNoneRecord)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                // Members are read in enum value order, and that becomes the display order.
                foreach (GalneRen.Invoicing.Enums.InvoiceMethod en in Enum.GetValues(typeof(GalneRen.Invoicing.Enums.InvoiceMethod)))
                {
                    // && binds tighter than ||, so this reads as (exclude and None) or
                    // CashWithOrder. CashWithOrder is always skipped, and None only when the flag
                    // is true. Example: with the flag false, None is listed and CashWithOrder is
                    // not.
                    if (vblnExcludeNoneRecord && en.ToString() == "None" || en.ToString() == "CashWithOrder")
                    {
                    }
                    else
                    {
                        // strval is passed by ref and used right away, so each entry takes the
                        // label written by its own conversion call.
                        objEnumConversion.GetInvoiceMethodConstantFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                // The list is bound and index 0 selected only when at least one member passed the
                // filter.
                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists AutoChaseLevel members, leaving out None only when vblnExcludeNoneRecord is true.
        /// Labels come from GetAutoChaseLevelConstantFromEnum, and the first entry is selected.
        /// </summary>
        public bool PopulateInvoiceAutoChaseLevel(clsComboBox vobjCombo, bool vblnExcludeNoneRecord)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                foreach (GalneRen.Invoicing.Enums.AutoChaseLevel en in Enum.GetValues(typeof(GalneRen.Invoicing.Enums.AutoChaseLevel)))
                {
                    // The only filter is the optional None exclusion. Every other member is always
                    // listed.
                    if (vblnExcludeNoneRecord && en.ToString() == "None")
                    {
                    }
                    else
                    {
                        objEnumConversion.GetAutoChaseLevelConstantFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists AccountingIntegration members except None, whatever the caller wants, with labels
        /// from GetAccountingIntegrationFromEnum, and selects the first.
        /// </summary>
        public bool PopulateAccountingIntegration(clsComboBox vobjCombo)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                foreach (GalneRen.Invoicing.Enums.AccountingIntegration en in Enum.GetValues(typeof(GalneRen.Invoicing.Enums.AccountingIntegration)))
                {
                    // None is skipped unconditionally. This method takes no flag to include it.
                    if (en.ToString() == "None")
                    {
                    }
                    else
                    {
                        objEnumConversion.GetAccountingIntegrationFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Offers 0% and, when a rate exists for vdtmDateForVATRate, that rate as text with a
        /// percent sign, and selects the rate. Without a rate only 0% is offered and false is
        /// returned. Example: a rate of 20 gives "0%" and "20%", with "20%" selected.
        /// </summary>
        public bool PopulateInvoiceVATRate(clsComboBox vobjCombo, DateTime vdtmDateForVATRate)
        {
            bool blnRetVal = true;
            bool blnHasAppliedVATRateFromRateTable = false;

            BRASAVEL.clsInvoice objInvoice = new BRASAVEL.clsInvoice();
            double dblVATRateFromRateTable = 0;

            try
            {

                // Items are appended with no Clear, and the control must be unbound for Add to
                // work. The fixed indexes 0 and 1 used below point at these entries only when the
                // control started empty.
                vobjCombo.cboControl.Items.Add("0%");
                           
                // The rate is filled by ref. When the lookup returns false, the rate is not added
                // and the method's result becomes false.
                if (objInvoice.GetCurrentVATRate(vdtmDateForVATRate, ref dblVATRateFromRateTable)) {
                    // double.ToString uses the current culture, so a fractional rate may appear
                    // with a comma as decimal separator. Text parsed back must use the same
                    // culture.
                    vobjCombo.cboControl.Items.Add(dblVATRateFromRateTable.ToString() + "%");
                    blnHasAppliedVATRateFromRateTable = true;
                } else {
                    blnRetVal = false;
                }

                // The rate entry is preferred as the default. 0% is selected only when no rate
                // could be found.
                if (blnHasAppliedVATRateFromRateTable)
                {
                    vobjCombo.cboControl.SelectedIndex = 1;
                }
                else
                {
                    vobjCombo.cboControl.SelectedIndex = 0;
                }

            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Offers four payment terms with the int ids 7, 14, 30 and 90, and preselects 30 Days.
        /// </summary>
        public bool PopulateInvoicePaymentDueDays(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
                       
            try
            {
                // The int overload of clsGenericKeyDataAlphaID is used, so each id is built from a
                // day count rather than from text.
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(7, "7 Days"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(14, "14 Days"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(30, "30 Days"));
                lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(90, "90 Days"));
                
                vobjCombo.cboControl.ValueMember = "strID";
                vobjCombo.cboControl.DisplayMember = "strName";
                vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                // Index 2 is the third entry, 30 Days. Reordering the Add calls changes which term
                // is preselected.
                vobjCombo.cboControl.SelectedIndex = 2;
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists AmountType members, always leaving out SystemRate and leaving out None when
        /// vblnExcludeNoneRecord is true. Labels come from GetAmountTypeConstantFromEnum, and the
        /// first entry is selected.
        /// </summary>
        public bool PopulateAmountType(clsComboBox vobjCombo, bool vblnExcludeNoneRecord)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Generic.clsEnumConversion objEnumConversion = new GalneRen.Generic.clsEnumConversion();
            string strval = "";

            try
            {
                foreach (GalneRen.Generic.Enums.AmountType en in Enum.GetValues(typeof(GalneRen.Generic.Enums.AmountType)))
                {
                    // As in PopulateInvoiceMethod, && binds before ||, so SystemRate is skipped
                    // even when the flag is false.
                    if (vblnExcludeNoneRecord && en.ToString() == "None" || en.ToString() == "SystemRate")
                    {
                    }
                    else
                    {
                        objEnumConversion.GetAmountTypeConstantFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists BenefitsInKindType members, leaving out None only when vblnExcludeNoneRecord is
        /// true. Labels come from GetBenefitInKindTypeConstantFromEnum, and the first entry is
        /// selected.
        /// </summary>
        public bool PopulateBenefitInKindType(clsComboBox vobjCombo, bool vblnExcludeNoneRecord)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                foreach (GalneRen.Payroll.Enums.BenefitsInKindType en in Enum.GetValues(typeof(GalneRen.Payroll.Enums.BenefitsInKindType)))
                {
                    // With the flag false every member is listed, None included.
                    if (vblnExcludeNoneRecord && en.ToString() == "None" )
                    {
                    }
                    else
                    {
                        objEnumConversion.GetBenefitInKindTypeConstantFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                if (blnAdded) {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }

            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists every BillingModel member with no filter. Labels come from
        /// GetBillingModelConstantFromEnum, and the first is selected.
        /// </summary>
        public bool PopulateInvocingBillingModel(clsComboBox vobjCombo)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                // With no filter, blnAdded is true whenever the enum has at least one member.
                foreach (GalneRen.Invoicing.Enums.BillingModel en in Enum.GetValues(typeof(GalneRen.Invoicing.Enums.BillingModel)))
                {
                    objEnumConversion.GetBillingModelConstantFromEnum(en, ref strval);
                    lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                    blnAdded = true;
                }

                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }


            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists InvoiceDateOption members whose conversion gives a non-empty label, and selects
        /// the first.
        /// </summary>
        public bool PopulateInvoiceDateOption(clsComboBox vobjCombo)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                foreach (GalneRen.Invoicing.Enums.InvoiceDateOption en in Enum.GetValues(typeof(GalneRen.Invoicing.Enums.InvoiceDateOption)))
                {
                    // The label is fetched before any filtering, because only its text decides
                    // whether the member is listed.
                    objEnumConversion.GetInvoiceDateOptionFomEnum(en, ref strval);

                    // Members whose label comes back empty are left out of the list.
                    if (strval != "")
                    {
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                    }

                    // blnAdded is set on every pass, including passes where the member was
                    // skipped, so it is true whenever the enum has at least one member.
                    blnAdded = true;
                }

                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds regular charges, showing strName with lngPKLURegularCharge as the value. The
        /// member names come from the typed columns' ColumnName, so they follow the typed table's
        /// schema.
        /// </summary>
        public bool PopulateLURegularCharges(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsLURegularCharge objBLLLURegularCharge = new BRASAVEL.clsLURegularCharge();
            DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable dtbLURegularCharge = new DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable();

            try
            {
                // This method binds on the fetch's bool, not on the row count, so a successful
                // fetch that returns no rows still binds an empty table.
                blnRetVal = objBLLLURegularCharge.GetLURegularChargeRows(ref dtbLURegularCharge);

                if (blnRetVal)
                {
                    vobjCombo.cboControl.DataSource = dtbLURegularCharge;
                    // Using ColumnName instead of a literal means a renamed column in the typed
                    // table updates these member names with it.
                    vobjCombo.cboControl.DisplayMember = dtbLURegularCharge.strNameColumn.ColumnName;
                    vobjCombo.cboControl.ValueMember = dtbLURegularCharge.lngPKLURegularChargeColumn.ColumnName;
                }
                else
                {
                    //DB access failure or no records
                    blnRetVal = false;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds price lists, showing strPriceList with lngPKPriceList as the value, and binds
        /// whenever the fetch reports success.
        /// </summary>
        public bool PopulatePriceLists(clsComboBox vobjCombo)
        {
            bool blnRetVal = true;

            BRASAVEL.clsPriceList objBLLPriceList = new BRASAVEL.clsPriceList();
            DORVAVO.Datasets.Standard.dstPriceList.tblPriceListDataTable dtbPriceList = new DORVAVO.Datasets.Standard.dstPriceList.tblPriceListDataTable();

            try
            {
                blnRetVal = objBLLPriceList.GetPriceListRows(ref dtbPriceList);

                if (blnRetVal)
                {
                    vobjCombo.cboControl.DataSource = dtbPriceList;
                    // The member names come from the typed columns, so they stay in step with the
                    // typed table's schema.
                    vobjCombo.cboControl.DisplayMember = dtbPriceList.strPriceListColumn.ColumnName;
                    vobjCombo.cboControl.ValueMember = dtbPriceList.lngPKPriceListColumn.ColumnName;
                }
                else
                {
                    //DB access failure or no records
                    blnRetVal = false;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Binds the car benefit rows of employee vintPKEmployee, showing strRegistrationNumber
        /// with lngPKEmployeeCarBenefitInKind as the value. The binding happens whenever the fetch
        /// reports success.
        /// </summary>
        public bool PopulateCarRegistrations(clsComboBox vobjCombo, int vintPKEmployee )
        {
            bool blnRetVal = true;

            BRASAVEL.clsEmployeeCarBenefitInKind objEmployeeCarBenefitInKind = new BRASAVEL.clsEmployeeCarBenefitInKind();
            DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dtbEmployeeCarBenefitInKind = new DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();

            try
            {
                // The employee id is passed first and the table by ref. Rows appear in the order
                // the fetch leaves them in the table.
                blnRetVal = objEmployeeCarBenefitInKind.GetEmployeeCarBenefitInKindByFKEmployeeOrderBystrRegistrationNumberRows(vintPKEmployee, ref dtbEmployeeCarBenefitInKind);

                if (blnRetVal)
                {
                    vobjCombo.cboControl.DataSource = dtbEmployeeCarBenefitInKind;
                    vobjCombo.cboControl.DisplayMember = dtbEmployeeCarBenefitInKind.strRegistrationNumberColumn.ColumnName;
                    vobjCombo.cboControl.ValueMember = dtbEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKindColumn.ColumnName;
                }
                else
                {
                    //DB access failure or no records
                    blnRetVal = false;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Lists BenefitsInKindFuelType members, leaving out None only when vblnExcludeNoneRecord
        /// is true. Labels come from GetBenefitInKindFuelTypeConstantFromEnum, and the first entry
        /// is selected.
        /// </summary>
        public bool PopulateFuelType(clsComboBox vobjCombo, bool vblnExcludeNoneRecord)
        {
            bool blnRetVal = true, blnAdded = false;
            List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID> lsGenericKeyDataAlphaID = new List<GalneRen.clsGeneric.clsGenericKeyDataAlphaID>();
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strval = "";

            try
            {
                foreach (GalneRen.Payroll.Enums.BenefitsInKindFuelType en in Enum.GetValues(typeof(GalneRen.Payroll.Enums.BenefitsInKindFuelType)))
                {
                    // The optional None exclusion is the only filter, so with the flag false every
                    // fuel type is listed.
                    if (vblnExcludeNoneRecord && en.ToString() == "None")
                    {
                    }
                    else
                    {
                        objEnumConversion.GetBenefitInKindFuelTypeConstantFromEnum(en, ref strval);
                        lsGenericKeyDataAlphaID.Add(new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(en), strval));
                        blnAdded = true;
                    }
                }

                if (blnAdded)
                {
                    vobjCombo.cboControl.DataSource = lsGenericKeyDataAlphaID;
                    vobjCombo.cboControl.ValueMember = "strID";
                    vobjCombo.cboControl.DisplayMember = "strName";
                    vobjCombo.cboControl.SelectedIndex = 0;
                }
            }
            catch (System.Exception Exception)
            {
                throw Exception;
            }

            return blnRetVal;
        }


        #endregion

    }
}
