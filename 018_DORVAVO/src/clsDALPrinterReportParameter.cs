/*
 * Fills a stored-procedure command from one printer-report row: the key on Update only, then two
 * foreign keys and the top and left margin offsets. Each null column is sent as 0 rather than
 * DBNull, so a null key reaches the command looking the same as a stored key of 0.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    #region Declarations - DataAccessLayer - PrinterReport
    internal class clsDALPrinterReportParameter
    {
        #region Methods - DataAccessLayer - PrinterReport - Parameter
        /// <summary>
        /// Returns true on every normal exit, because failures surface only as rethrown exceptions.
        /// Parameters are appended, so rcmd should not already hold these names.
        /// </summary>
        public Boolean SetParameter(ref SqlCommand rcmd, dstPrinterReport.tblPrinterReportRow vdrPrinterReport, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean blnResult = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPrinterReport.lngPKPrinterReport;
                }

                // IsNull takes the column by name. If the table has no such column, it throws
                // before the remaining parameters are added, and rcmd is left partly filled.
                if (vdrPrinterReport.IsNull("lngFKPrinter"))
                {
                    rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = vdrPrinterReport.lngFKPrinter;
                }

                if (vdrPrinterReport.IsNull("lngFKReport"))
                {
                    rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = vdrPrinterReport.lngFKReport;
                }

                // Margins are sent as SqlDbType.Float, and a null offset becomes 0. For example, a
                // row with a null top offset and dblMarginOffsetLeft = 2.5 sends top 0 and left
                // 2.5.
                if (vdrPrinterReport.IsNull("dblMarginOffsetTop"))
                {
                    rcmd.Parameters.Add("@dblMarginOffsetTop", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMarginOffsetTop", SqlDbType.Float).Value = vdrPrinterReport.dblMarginOffsetTop;
                }

                if (vdrPrinterReport.IsNull("dblMarginOffsetLeft"))
                {
                    rcmd.Parameters.Add("@dblMarginOffsetLeft", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMarginOffsetLeft", SqlDbType.Float).Value = vdrPrinterReport.dblMarginOffsetLeft;
                }
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;

                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;

                throw Except;
            }

            return blnResult;
        }
        #endregion
    }
    #endregion
}
