/*
 * Business layer over the pay-frequency lookup table: most methods create a new
 * clsDALLUPayFrequency, forward their arguments, and return its boolean result along with the
 * tables it fills by reference. Insert, update and save first run clsLUPayFrequencyValidate,
 * adding to the caller's message list, and reach the data layer only if validation passes.
 * Overloads taking a SqlConnection and SqlTransaction pass both through, leaving commit and
 * rollback to the caller. Other methods convert between the PayFrequency enum, its description
 * text, its table key, and units such as weeks, months or a letter. The five instance properties
 * are the only state and supply the filters for the most-popular query.
 */
using System;
using System.Collections.Generic;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;

using System.Data;
using System.Data.SqlClient;

using DraleRix;
using DraleRix.Payroll;

namespace OBROTOR
{
    public class clsLUPayFrequency
    {

        /// <summary>
        /// Puts a new row into a neutral state before the caller fills it: sort order 0, not
        /// modifiable, empty description and lngenm 0. The primary key is not touched, so SaveRow's
        /// insert-or-update choice depends on whatever key the row already carries.
        /// </summary>
        public bool SetRowDefaults(ref dstLUPayFrequency.tblLUPayFrequencyRow rdrLUPayFrequency) {
            //set default values for each row in the table
            bool blnSuccess = true;
            try {
                rdrLUPayFrequency.lngSortOrder = 0;
                rdrLUPayFrequency.blnModifiable = false;
                rdrLUPayFrequency.strPayFrequency = "";
                rdrLUPayFrequency.lngenm = 0;
            }
            catch (SqlException exc) {
                // The flag is cleared and the exception rethrown at once, so this false is never
                // returned; a failure reaches the caller as an exception. Every catch block in
                // this class follows the same pattern.
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK. The result is exactly what
        /// SelectRow reports; this layer adds no check of its own on the row count.
        /// </summary>
        public bool GetLUPayFrequencyRow(int vintPK, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectRow(vintPK, ref rdtLUPayFrequency);
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads every row the data layer's SelectRows returns into the caller's table. The method
        /// passes no filter of its own, so it is not narrowed by the company or employee
        /// properties.
        /// </summary>
        public bool GetLUPayFrequencyRows(ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectRows(ref rdtLUPayFrequency);
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes by key through the data layer, with no validation step and no message list,
        /// unlike insert and update.
        /// </summary>
        public bool DeleteLUPayFrequencyRow(int vintPK) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.DeleteRow(vintPK);
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Passes no key or filter to DeleteRows, so the data layer alone decides which rows are
        /// removed.
        /// </summary>
        public bool DeleteLUPayFrequencyRows() {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.DeleteRows();
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates first and calls InsertRow only when validation succeeds. If validation fails,
        /// the method returns false, rintPKRowJustInserted keeps its incoming value, and the
        /// reasons are left in rlsBLLMessage. If validation passes, the data layer's result and new
        /// key are handed back.
        /// </summary>
        public bool InsertRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsLUPayFrequencyValidate objValidate = new clsLUPayFrequencyValidate();
            try {
                if (objValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage)) {
                    blnSuccess = objDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted);
                }
                else {
                    blnSuccess = false;
                }
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same validate-then-insert flow as the overload above, but runs inside the caller's
        /// connection and transaction. Nothing here opens, commits or rolls them back, so a false
        /// return or an exception leaves the transaction for the caller to resolve.
        /// </summary>
        public bool InsertRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsLUPayFrequencyValidate objValidate = new clsLUPayFrequencyValidate();
            try {
                if (objValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage)) {
                    blnSuccess = objDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else {
                    blnSuccess = false;
                }
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Validates, then updates the row identified by its own key through the data layer. A
        /// validation failure returns false without any database call.
        /// </summary>
        public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsLUPayFrequencyValidate objValidate = new clsLUPayFrequencyValidate();
            try {
                if (objValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage)) {
                    blnSuccess = objDALLUPayFrequency.UpdateRow(vdrLUPayFrequency);
                }
                else {
                    blnSuccess = false;
                }
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional form of UpdateRow: same validation gate, with the caller's connection and
        /// transaction passed to the data layer untouched.
        /// </summary>
        public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsLUPayFrequencyValidate objValidate = new clsLUPayFrequencyValidate();
            try {
                if (objValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage)) {
                    blnSuccess = objDALLUPayFrequency.UpdateRow(vdrLUPayFrequency, ref rcnn, ref rtrn);
                }
                else {
                    blnSuccess = false;
                }
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Chooses between update and insert by the row's key. For example, lngPKLUPayFrequency 7
        /// goes to UpdateRow and leaves rintPKRowJustInserted unchanged, while 0 or any negative
        /// value goes to InsertRow, which sets the new key. Both paths run validation, so messages
        /// may be added either way.
        /// </summary>
        public bool SaveRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnSuccess = true;
            try {
                // The key must be strictly positive to count as an existing row; zero is treated
                // as new.
                if (vdrLUPayFrequency.lngPKLUPayFrequency > 0)
                {
                    blnSuccess = this.UpdateRow(vdrLUPayFrequency, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same key test as the non-transactional SaveRow, routed to the overloads that take the
        /// caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
            bool blnSuccess = true;
            try {
                if (vdrLUPayFrequency.lngPKLUPayFrequency > 0)
                {
                    blnSuccess = this.UpdateRow(vdrLUPayFrequency, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }



        /// <summary>
        /// Asks the data layer for rows whose lngenm column matches venm, filling the caller's
        /// table; an unmatched value simply yields whatever the data layer returns for no match.
        /// </summary>
        public bool GetRowsByEnumlngenm(int venm, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try
            {
                blnSuccess = objDALLUPayFrequency.SelectByEnumlngenm(venm, ref rdtLUPayFrequency);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
           
            return blnSuccess;
        }


        #region Public properties

        /// <summary>
        /// [Identifies the company]
        /// </summary>
        public int FKCompany
        {
            // Read by the parameterless GetMostPopularPayFrequency as one of its filter arguments;
            // it is also overwritten by the company overload.
            get
            {
                return mintFKCompany;
            }
            set 
            { 
                mintFKCompany = value; 
            }
        }
        
        
        /// <summary>
        /// ["Division" of company for LU Tables due to geo location, depricated. May or may not be used later. Hold in place for now. ]
        /// </summary>
        public int FKDivision
        {
            get
            {
                return mintFKDivision;
            }
            set 
            { 
                mintFKDivision = value; 
            }
        }

        /// <summary>
        /// [Organization points to the Boss of the employee with this information.]
        /// </summary>
        public int FKDepartment
        {
            get
            {
                return mintFKDepartment;
            }
            set 
            { 
                mintFKDepartment = value; 
            }
        }
        
        
        /// <summary>
        /// [Locations points to the location for the employee]
        /// </summary>
        public int FKLocation
        {
            get
            {
                return mintFKLocation;
            }
            set 
            { 
                mintFKLocation = value; 
            }
        }
        
        
        /// <summary>
        /// [Payroll for employee identified by>>]
        /// </summary>
        public int PKEmployee
        {
            get
            {
                return mintPKEmployee;
            }
            set 
            { 
                mintPKEmployee = value; 
            }
        }
        #endregion

        #region Local Fields for PayFrequency Operations

        /// <summary>
        /// These backing fields start at 0 and keep whatever was last set. All five are passed
        /// together to SelectMostPopularPayFrequency, so each should be set, or knowingly left at
        /// 0, before that query runs.
        /// </summary>
        private int mintFKCompany = 0;
        private int mintFKDivision = 0;
        private int mintFKDepartment = 0;
        private int mintFKLocation = 0;
        private int mintPKEmployee = 0;
        #endregion

        /// <summary>
        /// Gives the week count for week-based frequencies only: Weekly 1, Fortnightly 2,
        /// Fourweekly 4. For month-based values no case matches, rintNumberOfWeeks keeps its
        /// incoming value, and the method still returns true, so the flag cannot tell a miss from a
        /// hit.
        /// </summary>
        public bool GetNumberOfWeeksFromEnum(
            Enums.PayFrequency venmPayFrequency,
            ref int rintNumberOfWeeks ) 
        {
            bool blnSuccess = true;
            switch (venmPayFrequency)
            {
                case Enums.PayFrequency.Fortnightly:
                    rintNumberOfWeeks = 2;
                    break;
                case Enums.PayFrequency.Fourweekly:
                    rintNumberOfWeeks = 4;
                    break;
                case Enums.PayFrequency.Weekly:
                    rintNumberOfWeeks = 1;
                    break;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Month counterpart of GetNumberOfWeeksFromEnum: Monthly 1, Quarterly 3, Halfyearly 6,
        /// Annual 12. Weekly, Fortnightly and Fourweekly fall through, leaving rintNumberOfMonths
        /// unchanged while still returning true.
        /// </summary>
        public bool GetNumberOfMonthsFromEnum(
            Enums.PayFrequency venmPayFrequency,
            ref int rintNumberOfMonths) 
        {
            bool blnSuccess = true;
            switch (venmPayFrequency)
            {
                case Enums.PayFrequency.Annual:
                    rintNumberOfMonths = 12;
                    break;
                case Enums.PayFrequency.Halfyearly:
                    rintNumberOfMonths = 6;
                    break;
                case Enums.PayFrequency.Monthly:
                    rintNumberOfMonths = 1;
                    break;
                case Enums.PayFrequency.Quarterly:
                    rintNumberOfMonths = 3;
                    break;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs the most-popular query with the current values of all five properties. The result
        /// therefore depends on any earlier property sets on this same instance, including those
        /// made by the company overload below.
        /// </summary>
        public bool GetMostPopularPayFrequency(
            ref dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtPayMostPopularPayFrequency) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectMostPopularPayFrequency(ref rdtPayMostPopularPayFrequency, FKCompany, FKDivision, FKDepartment, FKLocation, PKEmployee);
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }       //processor task
        /// <summary>
        /// Writes vintFKCompany into the FKCompany property before querying, so the change outlives
        /// this call. Later calls to the parameterless overload on the same instance will reuse
        /// this company, while division, department, location and employee keep their earlier
        /// values.
        /// </summary>
        public bool GetMostPopularPayFrequency(
             ref dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtPayMostPopularPayFrequency,
            Int32 vintFKCompany)
        {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try
            {
                // The company is stored through the property rather than passed directly, so the
                // query sees the same value the instance now holds.
                this.FKCompany = vintFKCompany; //hard sets the pk
                blnSuccess = objDALLUPayFrequency.SelectMostPopularPayFrequency(ref rdtPayMostPopularPayFrequency, FKCompany, FKDivision, FKDepartment, FKLocation, PKEmployee);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }       //processor task

        #region ReferenceDataTables keyfields
        /// <summary>
        /// Fills the key-fields view table, which pairs keys with descriptions, as used by the
        /// description lookups below.
        /// </summary>
        public bool GetLUPayFrequencyRowsForKeyFields(ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectRowsForKeyFields(ref rdtLUPayFrequency);
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Looks up rows whose description matches vstrPayFrequencyDescription and returns the data
        /// layer's flag. The key itself is read from the filled table by the caller.
        /// </summary>
        public bool GetPKFromDescription(
            ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency, 
            string vstrPayFrequencyDescription) {

            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectPKFromDescription(ref rdtLUPayFrequency, vstrPayFrequencyDescription);
            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Loads the row for vintPKPayFrequency into a local table and copies its strPayFrequency
        /// into the ref string. If no row comes back, the method returns false and the string is
        /// left as passed in. When a row is found, the return value is SelectRow's own flag.
        /// </summary>
        public bool GetDescriptionFromPK(ref string rstrPayFrequencyDescription, int vintPKPayFrequency)
        {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            try
            {
                blnSuccess = objDALLUPayFrequency.SelectRow(vintPKPayFrequency, ref dtLUPayFrequency);
                // The row count is checked, rather than SelectRow's result alone, before reading
                // Rows[0], so an empty result cannot index past the table.
                if (dtLUPayFrequency.Rows.Count > 0)
                {
                    DataRow drLup = dtLUPayFrequency.Rows[0];
                    rstrPayFrequencyDescription = drLup.Field<string>("strPayFrequency");

                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }            
            return blnSuccess;
        }


        /// <summary>
        /// Turns a table key into the enum by loading the row and matching its description text.
        /// The match is exact and case-sensitive on seven strings; for example "2-weekly" gives
        /// Fortnightly. Text outside those seven leaves renmPayFrequency unchanged while the method
        /// still returns SelectRow's flag.
        /// </summary>
        public bool GetEnumFromPK(ref Enums.PayFrequency renmPayFrequency, int vintPKPayFrequency)
        {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            try
            {
                blnSuccess = objDALLUPayFrequency.SelectRow(vintPKPayFrequency, ref dtLUPayFrequency);
                if (dtLUPayFrequency.Rows.Count > 0)
                {
                    DataRow drLup = dtLUPayFrequency.Rows[0];
                    // These seven strings must stay identical to the ones in
                    // GetEnumFromDescription, or the two conversions will disagree for the same
                    // frequency.
                    switch (drLup.Field<string>("strPayFrequency"))
                    {
                        case "Monthly":
                            renmPayFrequency = Enums.PayFrequency.Monthly;
                            break;
                        case "Weekly":
                            renmPayFrequency = Enums.PayFrequency.Weekly;
                            break;
                        case "2-weekly":
                            renmPayFrequency = Enums.PayFrequency.Fortnightly;
                            break;
                        case "4-weekly":
                            renmPayFrequency = Enums.PayFrequency.Fourweekly;
                            break;
                        case "Quarterly":
                            renmPayFrequency = Enums.PayFrequency.Quarterly;
                            break;
                        case "Half-Yearly":
                            renmPayFrequency = Enums.PayFrequency.Halfyearly;
                            break;
                        case "Annual":
                            renmPayFrequency = Enums.PayFrequency.Annual;
                            break;
                    }
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Converts description text to the enum without touching the database, using the same
        /// seven exact strings as GetEnumFromPK. An unknown description leaves renmPayFrequency at
        /// its incoming value, and the simplification step below then acts on that value.
        /// </summary>
        public bool GetEnumFromDescription(
            ref Enums.PayFrequency renmPayFrequency,
            string vstrDescription,
            bool vblnSimplifiedMonthly
            ) 
        {
            bool blnSuccess = true;
            try {
                switch (vstrDescription)
                {
                    case "Monthly":
                        renmPayFrequency = Enums.PayFrequency.Monthly;
                        break;
                    case "Weekly":
                        renmPayFrequency = Enums.PayFrequency.Weekly;
                        break;
                    case "2-weekly":
                        renmPayFrequency = Enums.PayFrequency.Fortnightly;
                        break;
                    case "4-weekly":
                        renmPayFrequency = Enums.PayFrequency.Fourweekly;
                        break;
                    case "Quarterly":
                        renmPayFrequency = Enums.PayFrequency.Quarterly;
                        break;
                    case "Half-Yearly":
                        renmPayFrequency = Enums.PayFrequency.Halfyearly;
                        break;
                    case "Annual":
                        renmPayFrequency = Enums.PayFrequency.Annual;
                        break;
                }

                // With vblnSimplifiedMonthly true, only week-based values and Monthly survive. For
                // example, "Quarterly" becomes Quarterly and is then folded to Monthly, while
                // "4-weekly" stays Fourweekly.
                if (vblnSimplifiedMonthly)
                {   //250213 This is a provision for when we are using the simplified "forced"
                    // weekly and monthly schedule ie not multiple options, just W and M
                    if (renmPayFrequency == Enums.PayFrequency.Annual 
                        || renmPayFrequency == Enums.PayFrequency.Halfyearly 
                        || renmPayFrequency == Enums.PayFrequency.Quarterly)
                    {
                        renmPayFrequency = Enums.PayFrequency.Monthly;
                    }
                }
            }
            catch(Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Finds the table key for an enum in two hops: clsPayFrequency turns the enum into its
        /// description, then SelectPKFromDescription looks that description up in the key-fields
        /// view. The key is copied only when the lookup reports success; otherwise the method
        /// returns false and rintPKLUPayFrequency is unchanged.
        /// </summary>
        public bool GetPKFromEnum(
            ref Int32 rintPKLUPayFrequency,
            Enums.PayFrequency enmPayFrequency) { 
            bool blnSuccess = true;
            clsDALLUPayFrequency objLookup = new clsDALLUPayFrequency();
            clsPayFrequency objPayFrequency = new clsPayFrequency();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtPayFrequency = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow rdrPayFrequency;
            string rstrDescription = "";
            try {
                objPayFrequency.GetPayFrequencyDescriptionFromEnum(enmPayFrequency, ref rstrDescription);
                // The key is taken from the first returned row, so if several rows share a
                // description, only the first one counts.
                if (objLookup.SelectPKFromDescription(ref rdtPayFrequency, rstrDescription)){
                    rdrPayFrequency = (dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)rdtPayFrequency.Rows[0];
                    rintPKLUPayFrequency = rdrPayFrequency.lngPKLUPayFrequency;
                    blnSuccess = true;
                }
                else { blnSuccess = false; }
            } catch (SqlException exc) {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Reports the base unit a frequency is counted in: "Week" for Weekly, Fortnightly and
        /// Fourweekly, and "Month" for the four month-based values. Its split matches
        /// GetNumberOfWeeksFromEnum and GetNumberOfMonthsFromEnum. It returns true even when no
        /// case matches and the string is left unchanged.
        /// </summary>
        public bool GetPayFrequencyShortByEnum(Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyShort)
        {
            bool blnSuccess = true;
            try
            {
                switch (venmPayFrequency)
                {
                    case Enums.PayFrequency.Fortnightly:
                        rstrPayFrequencyShort = "Week";
                        break;
                    case Enums.PayFrequency.Fourweekly:
                        rstrPayFrequencyShort = "Week";
                        break;
                    case Enums.PayFrequency.Annual:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case Enums.PayFrequency.Halfyearly:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case Enums.PayFrequency.Monthly:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case Enums.PayFrequency.Quarterly:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case Enums.PayFrequency.Weekly:
                        rstrPayFrequencyShort = "Week";
                        break;
                }
            } catch(Exception exc)
            {
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// DOES NOT RETURN TRUE OR FALSE - user beware
        /// </summary>
        /// <param name="strPayFrequencyDescription"></param>
        /// <param name="rlngPKLUPayFrequency"></param>
        /// <returns></returns>
        public bool GetPayFrequencyPKFromDescription(string strPayFrequencyDescription, ref Int32 rlngPKLUPayFrequency)
        {
            bool blnSuccess = true;
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtLUPayFrequency = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            try {
                objLUPayFrequency.GetPKFromDescription(ref dtLUPayFrequency, strPayFrequencyDescription);
                // Only the first matching row is read; duplicates of a description are not
                // reported.
                if (dtLUPayFrequency.Rows.Count > 0)
                {
                    dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow drLUPayFrequency =
                        (dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)dtLUPayFrequency.Rows[0];
                    rlngPKLUPayFrequency = drLUPayFrequency.lngPKLUPayFrequency;
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }            
            return blnSuccess;
        }


        /// <summary>
        /// Maps Fortnightly to "T", Fourweekly to "F" and Weekly to "W". Every other value,
        /// including all month-based frequencies and any unlisted enum value, falls into the
        /// default and gets "M". The return is always true.
        /// </summary>
        public bool GetPayFrequencyAbbreviationFromEnum(Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyAbbreviation)
        {
            
            try {
                switch (venmPayFrequency)
                {
                    case Enums.PayFrequency.Fortnightly:
                        rstrPayFrequencyAbbreviation = "T";
                        break;
                    case Enums.PayFrequency.Fourweekly:
                        rstrPayFrequencyAbbreviation = "F";
                        break;
                    case Enums.PayFrequency.Weekly:
                        rstrPayFrequencyAbbreviation = "W";
                        break;
                    default:
                        rstrPayFrequencyAbbreviation = "M";
                        break;
                }
            } catch (Exception exc) {
                throw exc;
            }
            return true;
        }
        
        
        #endregion
        #region Working with Reference Data Tables and Company Information
        //210313 For this requirement, cannot use LUActiveConfiguration Table we need the MostRecentOpenPeriod
        // entry from the tblType  >>> clsDALLUPayFrequency.SelectLUPayFrequencyInOperationForCompanyWithMaxPeriod()
        public bool GetLUPayFrequencyInOperationForCompany(int vintPKCompany, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectLUPayFrequencyInOperationForCompany(vintPKCompany, ref rdtLUPayFrequency);
            } catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Max-period variant: same company filter, but fills the wider view table that carries
        /// period information alongside each frequency.
        /// </summary>
        public bool GetLUPayFrequencyInOperationForCompanyWithMaxPeriod(int vintPKCompany, ref dstxCompanyPayFrequenciesInOperationWithMaxPeriod.vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable rdtPayFrequencies) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectLUPayFrequencyInOperationForCompanyWithMaxPeriod(vintPKCompany, ref rdtPayFrequencies);
            } catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Fills a stored-procedure result table with weekly and monthly employee counts for one
        /// company, returning the data layer's flag unchanged.
        /// </summary>
        public bool GetEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany(
            int vintFKCompany,
            ref dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable rdtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany) {
            bool blnSuccess = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            try {
                blnSuccess = objDALLUPayFrequency.SelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany(vintFKCompany, ref rdtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany);
            } catch (Exception exc) {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        #endregion

    }
}
