/*
 * Adds to clsPay a set of read methods that each take an RTILog foreign key and fill a pay table
 * with the rows the data layer selects for one status grouping. The groupings include open and
 * paid, closed, superseded, saved with a changed employee, pay frequency or pay parameter, opened
 * and back processed, and next period not advanced. Each method builds its own clsDALPay, passes
 * the key and the caller's tblPayDataTable by ref, and returns the DAL's bool. Exceptions are
 * rethrown, so false reaches the caller only as the DAL's own return value.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public partial class clsPay
    {
        private int mintFKLUPayFrequency = 0;
        private int mintFKCompany = 0;
        private int mintFKDivision = 0;
        private int mintFKDepartment = 0;
        private int mintFKLocation = 0;
        private int mintPKEmployee = 0;

        #region "Query Select Methods - Logged"

        #region "Pay Build And Views"

        /// <summary>
        /// vintFK is the RTILog key. rdtPay is passed by ref to the DAL select, which is what loads
        /// it, and no filtering or sorting happens here.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenandPaidByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Closed-status counterpart of the method above; only the DAL select it calls differs.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusClosedByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Superseded-status counterpart, with the same key and table handling as the others.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSupersededByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// This and the next two methods cover saved pays that differ by what changed: the
        /// employee, the employee's pay frequency or a pay parameter. Each one maps to its own DAL
        /// select.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Wraps the DAL select for pays that were opened and back processed under the given RTILog
        /// key.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        /// <summary>
        /// Last of the status views. The period rule lives in the DAL select, so any change to
        /// which pays qualify belongs there, not in this wrapper.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            bool blnRetVal = true; clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException err) { blnRetVal = false; throw err; } catch (Exception err) { blnRetVal = false; throw err; }
            return (blnRetVal);
        }

        #endregion

        #endregion

    }
}
