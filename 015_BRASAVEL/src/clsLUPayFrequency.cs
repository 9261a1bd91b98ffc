/*
 * Wraps the pay-frequency lookup table for the business layer: it validates writes, hands reads
 * and writes to the data-access class, and converts between table rows, description strings,
 * primary keys and the payroll PayFrequency enum. Each data method creates its own data-access
 * object per call. The only state kept on an instance is the five filter fields, which the
 * most-popular query reads. Inserts and updates pass through validation before any write, and
 * SaveRow picks between them from the row's key. Key-to-enum conversion goes through the row's
 * description text, and enum-to-number helpers give either a period's length or its count per
 * year.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Business layer tier for LUPayFrequency table.
    /// </summary>
    public class clsLUPayFrequency
    {
        /// <summary>
        /// Filter values for the most-popular-frequency query. Each starts at 0 and is read only by
        /// GetMostPopularPayFrequency. A value set on an instance carries over to every later call
        /// on that same instance.
        /// </summary>
        private int mintFKCompany = 0;
        private int mintFKDivision = 0;
        private int mintFKDepartment = 0;
        private int mintFKLocation = 0;
        private int mintPKEmployee = 0;

        /// <summary>
        /// Writes fixed starting values into the caller's row: sort order 0, not modifiable, empty
        /// description and enum value 0. The key column is left as it is.
        /// </summary>
        public bool SetRowDefaults(
            ref DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow rdrLUPayFrequency)
        {
            bool blnResult = true;

            try
            {
                rdrLUPayFrequency.lngSortOrder = 0;
                rdrLUPayFrequency.blnModifiable = false;
                rdrLUPayFrequency.strPayFrequency = "";
                rdrLUPayFrequency.lngenm = 0;
            }
            catch (SqlException ex)
            {
                // Both catch blocks rethrow, so false is never actually returned. The method
                // returns true whenever the four assignments succeed, and the same rethrow pattern
                // holds throughout the class.
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK. The flag returned is the data
        /// layer's own result, passed through unchanged.
        /// </summary>
        public bool GetLUPayFrequencyRow(int vintPK, ref DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectRow(vintPK, ref rdtLUPayFrequency);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Loads every row of the lookup table into the caller's table. As with the single-row
        /// read, the result flag comes straight from the data layer.
        /// </summary>
        public bool GetLUPayFrequencyRows(ref DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectRows(ref rdtLUPayFrequency);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes by key with no validation step. The result is the data layer's flag, so a key
        /// that matches nothing is reported however SelectRow's sibling DeleteRow reports it.
        /// </summary>
        public bool DeleteLUPayFrequencyRow(int vintPK)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Takes no key or filter, so nothing here narrows what the data layer's DeleteRows
        /// removes. Neither the company nor the instance's filter fields are passed.
        /// </summary>
        public bool DeleteLUPayFrequencyRows()
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Validates the row first and inserts only if validation passes. On success, the data
        /// layer writes the new key into rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            clsLUPayFrequencyValidate clsUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                // The validator receives the caller's message list by reference, so any messages
                // it records reach the caller even though this method only returns a bool.
                if (clsUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    blnResult = pobjDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted);
                }
                else
                {
                    // On a validation failure nothing is written and rintPKRowJustInserted keeps
                    // the value the caller passed in. Callers should read rlsBLLMessage for the
                    // reasons.
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Same validate-then-insert order as the overload above. The caller's connection and
        /// transaction are handed to the data layer's matching overload, so this insert can be
        /// grouped with the caller's other writes on that connection.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            clsLUPayFrequencyValidate clsUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                if (clsUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    blnResult = pobjDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Same validate-then-write sequence as InsertRow. No key comes back because the row
        /// already carries its own key, which the data layer uses.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            clsLUPayFrequencyValidate clsUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                if (clsUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    blnResult = pobjDALLUPayFrequency.UpdateRow(vdrLUPayFrequency);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The caller's connection and transaction go through
        /// unchanged, and validation still happens before the data layer is touched.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            clsLUPayFrequencyValidate clsUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                if (clsUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    blnResult = pobjDALLUPayFrequency.UpdateRow(vdrLUPayFrequency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Chooses between update and insert from the row's own key. It then returns whatever that
        /// branch returns, including false from failed validation.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                // A key of 0 or less means insert. For example, a row with key 0 goes to InsertRow
                // and the new key comes back in rintPKRowJustInserted. A row with key 7 goes to
                // UpdateRow and leaves rintPKRowJustInserted untouched.
                if (vdrLUPayFrequency.lngPKLUPayFrequency > 0)
                {
                    blnResult = UpdateRow(vdrLUPayFrequency, ref rlsBLLMessage);
                }
                else
                {
                    blnResult = InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Same insert-or-update choice as above. Here the connection and transaction are passed
        /// down to whichever transactional overload is picked.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            try
            {
                if (vdrLUPayFrequency.lngPKLUPayFrequency > 0)
                {
                    blnResult = UpdateRow(vdrLUPayFrequency, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills the caller's table with rows matched on the lngenm column using venm. The flag is
        /// passed through from the data layer.
        /// </summary>
        public bool GetRowsByEnumlngenm(int venm, ref DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectByEnumlngenm(venm, ref rdtLUPayFrequency);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// These five properties read and write the filter fields. Setting any of them changes the
        /// arguments of every later GetMostPopularPayFrequency call on this instance.
        /// </summary>
        public int FKCompany
        {
            get { return mintFKCompany; }
            set { mintFKCompany = value; }
        }

        public int FKDivision
        {
            get { return mintFKDivision; }
            set { mintFKDivision = value; }
        }

        public int FKDepartment
        {
            get { return mintFKDepartment; }
            set { mintFKDepartment = value; }
        }

        public int FKLocation
        {
            get { return mintFKLocation; }
            set { mintFKLocation = value; }
        }

        public int PKEmployee
        {
            get { return mintPKEmployee; }
            set { mintPKEmployee = value; }
        }

        /// <summary>
        /// Returns the length of one pay period in that frequency's own unit, not a count per year.
        /// For example, 2-weekly gives 2 (weeks) and Quarterly gives 3 (months). The helpers'
        /// result flags are ignored and the method returns true.
        /// </summary>
        public bool GetNumberOfPeriodsFromEnum(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref int rintNumberOfPeriods)
        {
            bool blnResult = true;
            switch (venmPayFrequency)
            {
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                    GetNumberOfWeeksFromEnum(venmPayFrequency, ref rintNumberOfPeriods);
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                    GetNumberOfWeeksFromEnum(venmPayFrequency, ref rintNumberOfPeriods);
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                    GetNumberOfWeeksFromEnum(venmPayFrequency, ref rintNumberOfPeriods);
                    break;
                // Every non-weekly value lands here, including PayFrequencyNone.
                // GetNumberOfMonthsFromEnum has no case for None, so for None the caller's value
                // is left unchanged.
                default:
                    GetNumberOfMonthsFromEnum(venmPayFrequency, ref rintNumberOfPeriods);
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Sets the week count for the three weekly frequencies: 1, 2 or 4. For any other value
        /// rintNumberOfWeeks keeps what the caller passed, and true is still returned.
        /// </summary>
        public bool GetNumberOfWeeksFromEnum(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref int rintNumberOfWeeks)
        {
            bool blnResult = true;
            switch (venmPayFrequency)
            {
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                    rintNumberOfWeeks = 2;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                    rintNumberOfWeeks = 4;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                    rintNumberOfWeeks = 1;
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Static form of the week lookup. Unlike the ref overload, it throws ArgumentException for
        /// any non-weekly value instead of leaving a value unchanged.
        /// </summary>
        public static int GetNumberOfWeeksFromEnum(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency)
        {
            switch (venmPayFrequency)
            {
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                    return 2;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                    return 4;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                    return 1;
                default:
                    throw new ArgumentException("Weekly pay frequency not supplied.");
            }
        }

        /// <summary>
        /// Sets the month count for the four monthly-based frequencies: 1, 3, 6 or 12. Weekly
        /// values and None leave rintNumberOfMonths as passed, and the method always returns true.
        /// </summary>
        public bool GetNumberOfMonthsFromEnum(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref int rintNumberOfMonths)
        {
            bool blnResult = true;
            switch (venmPayFrequency)
            {
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                    rintNumberOfMonths = 12;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                    rintNumberOfMonths = 6;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                    rintNumberOfMonths = 1;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                    rintNumberOfMonths = 3;
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Gives the number of pay periods in a year for the frequency stored under the key. It
        /// first turns the key into an enum via GetEnumFromPK, then uses a fixed table. For
        /// example, 4-weekly gives 13 and Half-Yearly gives 2.
        /// </summary>
        public bool GetNumberOfAnnualPeriodsFromPK(int vintPKPayFrequency, ref int rintNumberOfPeriods)
        {
            bool blnResult = true;
            // Starting at None matters because GetEnumFromPK leaves the enum alone when the key
            // has no row or its description matches no case. Either of those cases therefore
            // yields 0 periods.
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone;
            // The lookup's result flag is not checked. A missing row shows up only as the None
            // default, and this method still returns true.
            GetEnumFromPK(ref enmPayFrequency, vintPKPayFrequency);

            switch (enmPayFrequency)
            {
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                    // These counts are periods per year, unlike GetNumberOfPeriodsFromEnum, which
                    // gives one period's length. For example, 2-weekly means 52 / 2 = 26 periods.
                    rintNumberOfPeriods = 26;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                    rintNumberOfPeriods = 13;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                    rintNumberOfPeriods = 1;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                    rintNumberOfPeriods = 2;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                    rintNumberOfPeriods = 12;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone:
                    rintNumberOfPeriods = 0;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                    rintNumberOfPeriods = 4;
                    break;
                case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                    rintNumberOfPeriods = 52;
                    break;
            }
            return blnResult;
        }

        /// <summary>
        /// Runs the most-popular query using all five filter fields as they currently stand on this
        /// instance. They are all 0 unless set beforehand.
        /// </summary>
        public bool GetMostPopularPayFrequency(ref DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtPayMostPopularPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectMostPopularPayFrequency(ref rdtPayMostPopularPayFrequency, FKCompany, FKDivision, FKDepartment, FKLocation, PKEmployee);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Sets FKCompany on the instance before querying, so the new company stays in effect for
        /// later calls. The other four filters keep their current values.
        /// </summary>
        public bool GetMostPopularPayFrequency(ref DORVAVO.Datasets.Extended.dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtPayMostPopularPayFrequency, int vintFKCompany)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                // Goes through the property, so the assignment persists after this call returns. A
                // later call to the one-argument overload will also filter by this company.
                this.FKCompany = vintFKCompany;
                blnResult = pobjDALLUPayFrequency.SelectMostPopularPayFrequency(ref rdtPayMostPopularPayFrequency, FKCompany, FKDivision, FKDepartment, FKLocation, PKEmployee);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills a key-fields view table rather than the full table type. Its rows carry
        /// lngPKLUPayFrequency, which the PK lookups below read.
        /// </summary>
        public bool GetLUPayFrequencyRowsForKeyFields(ref DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectRowsForKeyFields(ref rdtLUPayFrequency);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Adds one enum value per returned row to the caller's list. The list is not cleared
        /// first, so existing entries remain and a null list causes a NullReferenceException.
        /// </summary>
        public bool GetListofLUPayFrequencyWithSalaryAndNoHoursForCompany(int lngPKCompany, ref List<GalneRen.Payroll.Enums.PayFrequency> lstPayFrequency)
        {
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable tblFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectLUPayFrequencyWithSalaryAndNoHoursForCompany(lngPKCompany, ref tblFrequency);
                if (blnResult)
                {
                    // Rows are added only when the data layer reports success. If it returns
                    // false, the list is left exactly as passed in.
                    foreach (DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyRow rowFrequency in tblFrequency)
                    {
                        // The stored lngenm integer is cast directly to the enum, so the column's
                        // values must line up with the enum's underlying numbers.
                        lstPayFrequency.Add((GalneRen.Payroll.Enums.PayFrequency)rowFrequency.lngenm);
                    }
                }

            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult; 
        }

        /// <summary>
        /// Looks up rows by description text into a key-fields table. Matching is done by the data
        /// layer, and its flag is passed back unchanged.
        /// </summary>
        public bool GetPKFromDescription(ref DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency, string vstrPayFrequencyDescription)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectPKFromDescription(ref rdtLUPayFrequency, vstrPayFrequencyDescription);
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Reads the description of the first row returned for the key. When no row comes back, the
        /// method returns false and leaves rstrPayFrequencyDescription as passed.
        /// </summary>
        public bool GetDescriptionFromPK(ref String rstrPayFrequencyDescription, int vintPKPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable tblFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectRow(vintPKPayFrequency, ref tblFrequency);
                // With at least one row, the result is whatever SelectRow returned, so this method
                // can report false even when a description was read.
                if (tblFrequency.Rows.Count > 0)
                {
                    DataRow rowFrequency = tblFrequency.Rows[0];
                    rstrPayFrequencyDescription = rowFrequency.Field<String>("strPayFrequency");
                    
                }
                else
                {
                    blnResult = false;
                }

            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult; 
        }
        
        /// <summary>
        /// Turns a key into an enum by reading the row's description and matching it against fixed
        /// strings. The enum is not read from the row's lngenm column.
        /// </summary>
        public bool GetEnumFromPK(ref GalneRen.Payroll.Enums.PayFrequency renmPayFrequency, int vintPKPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable tblFrequency = new DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectRow(vintPKPayFrequency, ref tblFrequency);
                if (tblFrequency.Rows.Count > 0)
                {
                    DataRow rowFrequency = tblFrequency.Rows[0];
                    // The string switch is exact and case-sensitive. A description such as
                    // "monthly" or "Annually" matches no case and leaves renmPayFrequency
                    // unchanged, while the method still returns SelectRow's flag.
                    switch (rowFrequency.Field<String>("strPayFrequency"))
                    {
                        case "Monthly":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly;
                            break;
                        case "Weekly":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly;
                            break;
                        case "2-weekly":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly;
                            break;
                        case "4-weekly":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly;
                            break;
                        case "Quarterly":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly;
                            break;
                        case "Half-Yearly":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly;
                            break;
                        case "Annual":
                            renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually;
                            break;
                    }
                }
                else
                {
                    blnResult = false;
                }

            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Maps a description to the enum using the same fixed strings as GetEnumFromPK, but
        /// without a database call. An unmatched description leaves renmPayFrequency as passed.
        /// </summary>
        public bool GetEnumFromDescription(ref GalneRen.Payroll.Enums.PayFrequency renmPayFrequency, string vstrDescription, bool vblnSimplifiedMonthly)
        {
            bool blnResult = true;
            try
            {
                switch (vstrDescription)
                {
                    case "Monthly":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly;
                        break;
                    case "Weekly":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly;
                        break;
                    case "2-weekly":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly;
                        break;
                    case "4-weekly":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly;
                        break;
                    case "Quarterly":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly;
                        break;
                    case "Half-Yearly":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly;
                        break;
                    case "Annual":
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually;
                        break;
                }

                // With the flag set, Annual, Half-Yearly and Quarterly all collapse to Monthly.
                // For example, "Quarterly" yields PayFrequencyMonthly. The fold also applies to an
                // unmatched description if the caller's incoming value is one of those three.
                if (vblnSimplifiedMonthly == true)
                {
                    if (renmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually || renmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly || renmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly)
                    {
                        renmPayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly;
                    }
                }
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Gets the enum's description from the payroll class, then looks that text up in the table
        /// to find its key. The key is written only when the lookup reports success.
        /// </summary>
        public bool GetPKFromEnum(ref int rintPKLUPayFrequency, GalneRen.Payroll.Enums.PayFrequency enmPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();
            GalneRen.Payroll.clsPayFrequency pobjPayFrequency = new GalneRen.Payroll.clsPayFrequency();
            DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable tblPayFrequency = new DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow rowPayFrequency;
            string strPayFrequency = "";

            try
            {
                // The description must match the table's text for the lookup to find a row. That
                // text comes from the payroll class, not from the switch strings in this file.
                pobjPayFrequency.GetPayFrequencyDescriptionFromEnum(enmPayFrequency, ref strPayFrequency);
                if (pobjDALLUPayFrequency.SelectPKFromDescription(ref tblPayFrequency, strPayFrequency))
                {
                    // Only the first returned row is used, so if several rows share a description
                    // the key comes from whichever the data layer returns first.
                    rowPayFrequency = (DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)tblPayFrequency.Rows[0];
                    rintPKLUPayFrequency = rowPayFrequency.lngPKLUPayFrequency;
                    blnResult = true;
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException ex)
            {
                blnResult = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Static convenience form that builds a fresh instance and returns the key. It returns 0
        /// when the lookup fails, because the instance method's flag is ignored and the local
        /// starts at 0.
        /// </summary>
        public static int GetPKFromEnum(GalneRen.Payroll.Enums.PayFrequency enmPayFrequency)
        {
            int intPKPayFrequency = 0;
            clsLUPayFrequency pobjLUPayFrequency = new clsLUPayFrequency();

            try
            {
                pobjLUPayFrequency.GetPKFromEnum(ref intPKPayFrequency, enmPayFrequency);
                return intPKPayFrequency;
            }

            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
           
        }

        /// <summary>
        /// Gives the unit word for a frequency: "Week" for the three weekly kinds and "Month" for
        /// the four month-based kinds. PayFrequencyNone or any other value leaves the string as
        /// passed.
        /// </summary>
        public bool GetPayFrequencyShortByEnum(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyShort)
        {
            bool blnResult = true;

            try
            {
                switch (venmPayFrequency)
                {
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                        rstrPayFrequencyShort = "Week";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                        rstrPayFrequencyShort = "Week";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly:
                        rstrPayFrequencyShort = "Month";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                        rstrPayFrequencyShort = "Week";
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Builds a separate instance to do the description lookup and writes the first row's key
        /// when any row comes back. With no match the key keeps its incoming value, yet the method
        /// still returns true.
        /// </summary>
        public bool GetPayFrequencyPKFromDescription(string strPayFrequencyDescription, ref int rlngPKLUPayFrequency)
        {
            bool blnResult = true;
            clsLUPayFrequency pobjLUPayFrequency = new clsLUPayFrequency();
            DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable tblPayFrequency = new DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();

            try
            {
                pobjLUPayFrequency.GetPKFromDescription(ref tblPayFrequency, strPayFrequencyDescription);
                if (tblPayFrequency.Rows.Count > 0)
                {
                    DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow rowPayFrequency = (DORVAVO.Datasets.Extended.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)tblPayFrequency.Rows[0];
                    rlngPKLUPayFrequency = rowPayFrequency.lngPKLUPayFrequency;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Maps a frequency to a one-letter code: Weekly "W", 2-weekly "T", 4-weekly "F", None an
        /// empty string. It always returns true.
        /// </summary>
        public bool GetPayFrequencyAbbreviationFromEnum(GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyAbbreviation)
        {
            try
            {
                switch (venmPayFrequency)
                {
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly:
                        rstrPayFrequencyAbbreviation = "T";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly:
                        rstrPayFrequencyAbbreviation = "F";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly:
                        rstrPayFrequencyAbbreviation = "W";
                        break;
                    case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone:
                        rstrPayFrequencyAbbreviation = "";
                        break;
                    // Every value not named above, including Monthly, Quarterly, Half-Yearly and
                    // Annually, gets "M".
                    default:
                        rstrPayFrequencyAbbreviation = "M";
                        break;
                }
                
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Fills the caller's table with the frequencies the data layer reports as in operation for
        /// the given company. The flag is passed through.
        /// </summary>
        public bool GetLUPayFrequencyInOperationForCompany(int vintPKCompany, ref DORVAVO.Datasets.Standard.dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectLUPayFrequencyInOperationForCompany(vintPKCompany, ref rdtLUPayFrequency);
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Same company lookup as above, but it fills a view table that the data layer pairs with
        /// each frequency's maximum period.
        /// </summary>
        public bool GetLUPayFrequencyInOperationForCompanyWithMaxPeriod(int vintPKCompany, ref DORVAVO.Datasets.Extended.dstxCompanyPayFrequenciesInOperationWithMaxPeriod.vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable rdtPayFrequencies)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectLUPayFrequencyInOperationForCompanyWithMaxPeriod(vintPKCompany, ref rdtPayFrequencies);
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Fills the caller's table with the data layer's per-company employee counts for weekly
        /// and monthly pay. The result flag comes straight from the data layer.
        /// </summary>
        public bool GetEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany(int vintFKCompany, ref DORVAVO.Datasets.Extended.dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable rdtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany)
        {
            bool blnResult = true;
            DORVAVO.clsDALLUPayFrequency pobjDALLUPayFrequency = new DORVAVO.clsDALLUPayFrequency();

            try
            {
                blnResult = pobjDALLUPayFrequency.SelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany(vintFKCompany, ref rdtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany);
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
    }
}
