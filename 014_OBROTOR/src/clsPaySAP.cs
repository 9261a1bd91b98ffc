/*
 * Business layer for PaySAP rows that forwards each request to a new clsDALPaySAP and returns that
 * call's bool result. Reads fill a caller-supplied typed table passed by reference. Inserts and
 * updates first run clsPaySAPValidate and skip the database when it fails, while SaveRow picks
 * insert or update from the row's key without validating. Insert, update and save each come in two
 * overloads: one without connection arguments, and one that takes the caller's SqlConnection and
 * SqlTransaction. No state is kept between calls, and every exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsPaySAP
    {
        /// <summary>
        /// Loads the row whose key is vintPK into rdtPaySAP, which is passed by reference so the
        /// data layer can fill or replace the caller's instance; the returned bool is the data
        /// layer's own result.
        /// </summary>
        public bool GetPaySAPRow(int vintPK, ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            bool blnResponse = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                blnResponse = ObjclsDALPaySAP.SelectRow(vintPK, ref rdtPaySAP);
            }
            catch (SqlException SQLex)
            {
                // Both catch branches rethrow, so a false return here comes only from the data
                // layer's result, never from an exception.
                blnResponse = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnResponse = false;
                throw ex;
            }
            return (blnResponse);
        }

        /// <summary>
        /// Loads all PaySAP rows into rdtPaySAP, with no key or filter.
        /// </summary>
        public bool GetPaySAPRows(ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            bool blnResponse = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                blnResponse = ObjclsDALPaySAP.SelectRows(ref rdtPaySAP);
            }
            catch (SqlException SQLex)
            {
                blnResponse = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnResponse = false;
                throw ex;
            }
            return (blnResponse);
        }

        /// <summary>
        /// Removes the single row keyed by vintPK and returns the data layer's success flag.
        /// </summary>
        public bool DeletePaySAPRow(int vintPK)
        {
            bool blnResponse = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                blnResponse = ObjclsDALPaySAP.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnResponse = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnResponse = false;
                throw ex;
            }
            return (blnResponse);
        }

        /// <summary>
        /// Removes all PaySAP rows in one call with no key or filter; DeleteRowsByFKPay removes
        /// only the rows for one pay key.
        /// </summary>
        public bool DeletePaySAPRows()
        {
            bool blnResponse = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                blnResponse = ObjclsDALPaySAP.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnResponse = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnResponse = false;
                throw ex;
            }
            return (blnResponse);
        }

        /// <summary>
        /// Inserts a new row only after it passes clsPaySAPValidate; rlsBLLMessage goes to the
        /// validator by reference so whatever it records reaches the caller, and
        /// rintPKRowJustInserted is passed by reference to the data layer.
        /// </summary>
        public bool InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate ObjclsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                // A failed validation returns false without calling the data layer, so false from
                // this branch means nothing was written.
                if (ObjclsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    blnResult = ObjclsDALPaySAP.InsertRow(vdrPaySAP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException SqlEx)
            {
                blnResult = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Works like the insert above, but on the caller's connection and transaction, both passed
        /// by reference; this method itself neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate ObjclsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                if (ObjclsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    blnResult = ObjclsDALPaySAP.InsertRow(vdrPaySAP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException SqlEx)
            {
                blnResult = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Validates the row and writes it back only when it passes, following the same pattern as
        /// InsertRow but with no key to return.
        /// </summary>
        public bool UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate ObjclsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                if (ObjclsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    blnResult = ObjclsDALPaySAP.UpdateRow(vdrPaySAP);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException SqlEx)
            {
                blnResult = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of UpdateRow, handing the caller's connection and transaction to the
        /// data layer so the update can run inside the caller's wider transaction.
        /// </summary>
        public bool UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate ObjclsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                if (ObjclsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    blnResult = ObjclsDALPaySAP.UpdateRow(vdrPaySAP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException SqlEx)
            {
                blnResult = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Chooses update or insert from the row's key and, unlike InsertRow and UpdateRow, calls
        /// no validator, so rlsBLLMessage comes back as the caller passed it.
        /// </summary>
        public bool SaveRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();
            
            try
            {
                // A key above zero is treated as an existing row. For example, lngPKPaySAP = 42
                // goes to UpdateRow and leaves rintPKRowJustInserted unchanged, while 0 or any
                // negative value goes to InsertRow, which receives rintPKRowJustInserted by
                // reference.
                if (vdrPaySAP.lngPKPaySAP > 0)
                {
                    blnResult = ObjclsDALPaySAP.UpdateRow(vdrPaySAP);
                }
                else
                {
                    blnResult = ObjclsDALPaySAP.InsertRow(vdrPaySAP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SqlEx)
            {
                blnResult = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of SaveRow with the same key test, passing the caller's connection
        /// and transaction to whichever data-layer call is chosen.
        /// </summary>
        public bool SaveRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                if (vdrPaySAP.lngPKPaySAP > 0)
                {
                    blnResult = ObjclsDALPaySAP.UpdateRow(vdrPaySAP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = ObjclsDALPaySAP.InsertRow(vdrPaySAP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SqlEx)
            {
                blnResult = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills rdtPaySAP with the rows tied to the pay key vintFK, returning the data layer's
        /// flag.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            bool blnResponse = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                blnResponse = ObjclsDALPaySAP.SelectByFKPay(vintFK, ref rdtPaySAP);
            }
            catch (SqlException SQLex)
            {
                blnResponse = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnResponse = false;
                throw ex;
            }
            return (blnResponse);
        }

        /// <summary>
        /// Deletes the rows tied to the pay key vintFK in one call; it is the grouped counterpart
        /// of DeletePaySAPRow.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnResponse = true;
            clsDALPaySAP ObjclsDALPaySAP = new clsDALPaySAP();

            try
            {
                blnResponse = ObjclsDALPaySAP.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnResponse = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnResponse = false;
                throw ex;
            }
            return (blnResponse);
        }
    }
}
