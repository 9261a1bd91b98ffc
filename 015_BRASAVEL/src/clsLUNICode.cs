using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer entry point for the national insurance code lookup table.
    /// </summary>
    [System.ComponentModel.DataObject()]
    public class clsLUNICode
    {
        /// <summary>
        /// Finds the lookup key for a code name. rlngPKLUNICode is set only when the select
        /// succeeds; otherwise it keeps the caller's value, so callers should test the return value
        /// before using it.
        /// </summary>
        public bool GetPKFromNICodeName(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode, string vstrNICode, ref int rlngPKLUNICode)
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();

            try
            {
                // The select fills the caller's table as a side effect, so after the call it holds
                // the matched rows as well as the key.
                blnWorked = oclsLUNICode.SelectPKFromNICode(ref rdtLUNICode, vstrNICode);
                if (blnWorked == true)
                {
                    // Only the first row is used. If the table holds more than one match, the key
                    // comes from whichever row the data layer put first.
                    dstLUNICode.tblLUNICodeRow drLUNICode = (dstLUNICode.tblLUNICodeRow)rdtLUNICode.Rows[0];

                    rlngPKLUNICode = drLUNICode.lngPKLUNICode;
                }

            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }
            return blnWorked;
        }
        // This method accesses the data access layer.
        public bool GetLUNICodeRow(int vintPK, ref DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();

            try
            {
                blnWorked = oclsLUNICode.SelectRow(vintPK, ref rdtLUNICode);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool GetLUNICodeRows(ref DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();

            try
            {
                blnWorked = oclsLUNICode.SelectRows(ref rdtLUNICode);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteLUNICodeRow(int vintPK)
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();

            try
            {
                blnWorked = oclsLUNICode.DeleteRow(vintPK);
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method accesses the data access layer.
        public bool DeleteLUNICodeRows()
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();

            try
            {
                blnWorked = oclsLUNICode.DeleteRows();
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method calls validate and then passes the data to the data access layer.
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate oclsLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                if (oclsLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnWorked = oclsLUNICode.InsertRow(vdrLUNICode, ref rintPKRowJustInserted);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool InsertRow
        (
            DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn,  
            ref SqlTransaction rtrn
        )
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate oclsLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                if (oclsLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnWorked = oclsLUNICode.InsertRow(vdrLUNICode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }



        // This method calls validate and then passes the data to the data access layer.
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate oclsLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                if (oclsLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnWorked = oclsLUNICode.UpdateRow(vdrLUNICode);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool UpdateRow
        (
            DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode,
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn
        )
        {
            bool blnWorked = true;
            clsDALLUNICode oclsLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate oclsLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                if (oclsLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnWorked = oclsLUNICode.UpdateRow(vdrLUNICode, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = false;
                }
            }
            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes the data to the data access layer.
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnWorked = true;

            try
            {
                if (vdrLUNICode.lngPKLUNICode > 0)
                {
                    blnWorked = this.UpdateRow(vdrLUNICode, ref rlsBLLMessage);
                }
                else
                {
                    blnWorked = this.InsertRow(vdrLUNICode
                        , ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        // This method passes in a transaction connection.
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnWorked = true;
            

            try
            {
                if (vdrLUNICode.lngPKLUNICode > 0)
                {
                    blnWorked = this.UpdateRow(vdrLUNICode, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnWorked = this.InsertRow(vdrLUNICode
                        , ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException objException)
            {
                blnWorked = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnWorked = false;
                throw objException;
            }

            return blnWorked;
        }

        

    }
}
