using System;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsDALActivityFilters : clsDALFilters
    {
        /// <summary>
        /// A public field rather than a property; when left unset it holds DateTime.MinValue,
        /// because the constructor with no arguments never assigns it.
        /// </summary>
        public DateTime dtmDisplayRecordBefore;

        /// <summary>
        /// Property used for filtering data on the activity form
        /// </summary>
        private GalneRen.WorkManagement.Enums.ActivityState menmActivityState;
        public GalneRen.WorkManagement.Enums.ActivityState enmActivityState
        {
            get { return menmActivityState; }
            set { this.menmActivityState = value; }
        }
        /// <summary>
        /// Property used for filtering data on the activity form
        /// </summary>
        private GalneRen.WorkManagement.Enums.ActivityProgress menmActivityProgress;
        public GalneRen.WorkManagement.Enums.ActivityProgress enmActivityProgress
        {
            get { return menmActivityProgress; }
            set { this.menmActivityProgress = value; }
        }
        /// <summary>
        /// Property used for filtering data on the activity form
        /// </summary>
        private dstCompany.tblCompanyRow mdrCompany;
        public dstCompany.tblCompanyRow drCompany
        {
            get { return mdrCompany; }
            set { this.mdrCompany = value; }
        }
        /// <summary>
        /// Property used for filtering data on the activity form
        /// </summary>
        private int mintPKLUActivityType;
        public int intPKLUActivityType
        {
            get { return mintPKLUActivityType; }
            set { this.mintPKLUActivityType = value; }
        }
        /// <summary>
        /// Property used for filtering data on the activity form
        /// </summary>
        private int mintPKUser;
        public int intPKUser
        {
            get { return mintPKUser; }
            set { this.mintPKUser = value; }
        }

        /// <summary>
        /// Parameterless constructor
        /// </summary>
        public clsDALActivityFilters()
        {

        }
        /// <param name="venmActivityState">activity state of the activity form</param>
        /// <param name="venmActivityProgress">activity progress on the activity form</param>
        /// <param name="vdrCompany">company name dataset on the activity form</param>
        /// <param name="vdtmDisplayRecordBefore">the date before which all the records will be displayed on the activity form</param>
        /// <param name="vintPKLUActivityType">the activitytype of the selected activity type on the activity form</param>
        /// <remarks>This is used to pass the filter command of the activity form to the BLL</remarks>
        public clsDALActivityFilters(GalneRen.WorkManagement.Enums.ActivityState venmActivityState,
                                     GalneRen.WorkManagement.Enums.ActivityProgress venmActivityProgress,
                                     dstCompany.tblCompanyRow vdrCompany, DateTime vdtmDisplayRecordBefore,
                                     int vintPKLUActivityType)
        {
            // Sets only the form filters; paging, section and the user key keep their defaults of
            // 0 unless set afterwards.
            this.enmActivityState = venmActivityState;
            this.enmActivityProgress = venmActivityProgress;
            // Holds the row reference itself, so later edits to that row are seen through this
            // filter.
            this.drCompany = vdrCompany;
            this.dtmDisplayRecordBefore = vdtmDisplayRecordBefore;
            this.intPKLUActivityType = vintPKLUActivityType;
        }
    }
}
