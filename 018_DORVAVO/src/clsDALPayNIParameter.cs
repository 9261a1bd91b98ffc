/*
 * Maps one tblPayNIRow onto the parameters of a SqlCommand built and run by the caller. It adds 58
 * parameters in a fixed order (59 on update, with @lngPK first): two int foreign keys, one
 * NVarChar code and 55 Float amounts. Every column is checked for null by name and replaced by 0,
 * 0d or an empty string, so no NULL reaches the statement from this method. Most amounts come in
 * pairs, a BF-prefixed column and its unprefixed twin, both read from the same row; the statement
 * must declare every name added here.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Provides the SQL parameters for PayNI class
    /// </summary>
    internal class clsDALPayNIParameter
    {
        #region SetParameter Method

        /// <summary>
        /// Sets the supplied command's parameters.
        /// </summary>
        /// <param name="rcmd">The sql command to use.</param>
        /// <param name="vdrPayNI">A PayNI object to get the data from.</param>
        /// <param name="venmSQLOperation">The type of sql operation to perform.</param>
        /// <returns>whether operation was successful.</returns>
        public bool SetParameter(
             ref SqlCommand rcmd,
             dstPayNI.tblPayNIRow vdrPayNI,
             clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Never returned as false: the catch blocks set it false and then throw, so the only
            // value a caller can receive is true.
            bool blnFlag = true;
            // Everything below only appends to rcmd.Parameters and nothing is cleared first, so
            // calling SetParameter twice on one command adds each name twice.
            try
            {
                // On update the row's lngPKPayNI is sent as @lngPK; other operations get no key
                // parameter, so their statement must not reference it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayNI.lngPKPayNI;
                }

                // A null lngFKPay is written as 0 rather than NULL, so reading the table back
                // shows 0 for a row saved without this key.
                if (vdrPayNI.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayNI.lngFKPay;
                }

                // Same null rule as lngFKPay; both keys go as SqlDbType.Int.
                if (vdrPayNI.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrPayNI.lngFKLUNICode;
                }

                // dblNIErRefund is added here, ahead of the BF block, while its twin
                // dblBFNIErRefund comes much later; SqlClient binds by name, so this placement
                // need not mirror the statement's column order.
                if (vdrPayNI.IsNull("dblNIErRefund"))
                {
                    rcmd.Parameters.Add("@dblNIErRefund", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIErRefund", SqlDbType.Float).Value = vdrPayNI.dblNIErRefund;
                }

                // Start of the 16 BF-prefixed columns running to dblBFCOutContributions; each has
                // an unprefixed twin in the block that starts at dblNIEarnings. A null in one
                // member of a pair does not touch the other: dblBFNIGrs null and dblNIGrs 250 send
                // 0 and 250.
                if (vdrPayNI.IsNull("dblBFNIEarnings"))
                {
                    rcmd.Parameters.Add("@dblBFNIEarnings", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIEarnings", SqlDbType.Float).Value = vdrPayNI.dblBFNIEarnings;
                }

                if (vdrPayNI.IsNull("dblBFNIGrs"))
                {
                    rcmd.Parameters.Add("@dblBFNIGrs", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIGrs", SqlDbType.Float).Value = vdrPayNI.dblBFNIGrs;
                }

                // The band columns from dblBFUP2LELEarn to dblBFAboveUELEarn are added in the same
                // sequence as their unprefixed forms further down; each is a Float, so the row's
                // double is passed with no rounding here.
                if (vdrPayNI.IsNull("dblBFUP2LELEarn"))
                {
                    rcmd.Parameters.Add("@dblBFUP2LELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFUP2LELEarn", SqlDbType.Float).Value = vdrPayNI.dblBFUP2LELEarn;
                }

                if (vdrPayNI.IsNull("dblBFLEL2ETEarn"))
                {
                    rcmd.Parameters.Add("@dblBFLEL2ETEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLEL2ETEarn", SqlDbType.Float).Value = vdrPayNI.dblBFLEL2ETEarn;
                }

                if (vdrPayNI.IsNull("dblBFLEL2EeTEarn"))
                {
                    rcmd.Parameters.Add("@dblBFLEL2EeTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLEL2EeTEarn", SqlDbType.Float).Value = vdrPayNI.dblBFLEL2EeTEarn;
                }

                if (vdrPayNI.IsNull("dblBFEeT2ErTEarn"))
                {
                    rcmd.Parameters.Add("@dblBFEeT2ErTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFEeT2ErTEarn", SqlDbType.Float).Value = vdrPayNI.dblBFEeT2ErTEarn;
                }

                // dblBFErT2UELEarn and dblBFET2UELEarn differ only in the r of ErT; each has its
                // own column and parameter, so an edit to one name must not be copied onto the
                // other.
                if (vdrPayNI.IsNull("dblBFErT2UELEarn"))
                {
                    rcmd.Parameters.Add("@dblBFErT2UELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFErT2UELEarn", SqlDbType.Float).Value = vdrPayNI.dblBFErT2UELEarn;
                }

                if (vdrPayNI.IsNull("dblBFET2UELEarn"))
                {
                    rcmd.Parameters.Add("@dblBFET2UELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFET2UELEarn", SqlDbType.Float).Value = vdrPayNI.dblBFET2UELEarn;
                }

                if (vdrPayNI.IsNull("dblBFAboveUELEarn"))
                {
                    rcmd.Parameters.Add("@dblBFAboveUELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFAboveUELEarn", SqlDbType.Float).Value = vdrPayNI.dblBFAboveUELEarn;
                }

                // dblBFNIEE, dblBFNIER and dblBFNITotal are sent independently; no sum is checked
                // here, the row's values are forwarded as they are, with null as 0.
                if (vdrPayNI.IsNull("dblBFNIEE"))
                {
                    rcmd.Parameters.Add("@dblBFNIEE", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIEE", SqlDbType.Float).Value = vdrPayNI.dblBFNIEE;
                }

                if (vdrPayNI.IsNull("dblBFNIER"))
                {
                    rcmd.Parameters.Add("@dblBFNIER", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIER", SqlDbType.Float).Value = vdrPayNI.dblBFNIER;
                }

                if (vdrPayNI.IsNull("dblBFNITotal"))
                {
                    rcmd.Parameters.Add("@dblBFNITotal", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNITotal", SqlDbType.Float).Value = vdrPayNI.dblBFNITotal;
                }

                if (vdrPayNI.IsNull("dblBFNIEeRebate"))
                {
                    rcmd.Parameters.Add("@dblBFNIEeRebate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIEeRebate", SqlDbType.Float).Value = vdrPayNI.dblBFNIEeRebate;
                }

                if (vdrPayNI.IsNull("dblBFNIErRebate"))
                {
                    rcmd.Parameters.Add("@dblBFNIErRebate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIErRebate", SqlDbType.Float).Value = vdrPayNI.dblBFNIErRebate;
                }

                // dblBFCOutEarn and dblBFCOutContributions close the BF block; their unprefixed
                // twins are the last two columns before dblNIEeRefund.
                if (vdrPayNI.IsNull("dblBFCOutEarn"))
                {
                    rcmd.Parameters.Add("@dblBFCOutEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFCOutEarn", SqlDbType.Float).Value = vdrPayNI.dblBFCOutEarn;
                }

                if (vdrPayNI.IsNull("dblBFCOutContributions"))
                {
                    rcmd.Parameters.Add("@dblBFCOutContributions", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFCOutContributions", SqlDbType.Float).Value = vdrPayNI.dblBFCOutContributions;
                }

                // Unprefixed block: the 16 columns of the BF block without the prefix, plus
                // dblNIHolAmt, the only Float column in this method with no BF twin.
                if (vdrPayNI.IsNull("dblNIEarnings"))
                {
                    rcmd.Parameters.Add("@dblNIEarnings", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEarnings", SqlDbType.Float).Value = vdrPayNI.dblNIEarnings;
                }

                if (vdrPayNI.IsNull("dblNIGrs"))
                {
                    rcmd.Parameters.Add("@dblNIGrs", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIGrs", SqlDbType.Float).Value = vdrPayNI.dblNIGrs;
                }

                // dblUP2LELEarn starts the plain band columns, matching the BF band columns
                // one-for-one in name and order.
                if (vdrPayNI.IsNull("dblUP2LELEarn"))
                {
                    rcmd.Parameters.Add("@dblUP2LELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblUP2LELEarn", SqlDbType.Float).Value = vdrPayNI.dblUP2LELEarn;
                }

                if (vdrPayNI.IsNull("dblLEL2ETEarn"))
                {
                    rcmd.Parameters.Add("@dblLEL2ETEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLEL2ETEarn", SqlDbType.Float).Value = vdrPayNI.dblLEL2ETEarn;
                }

                if (vdrPayNI.IsNull("dblLEL2EeTEarn"))
                {
                    rcmd.Parameters.Add("@dblLEL2EeTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLEL2EeTEarn", SqlDbType.Float).Value = vdrPayNI.dblLEL2EeTEarn;
                }

                if (vdrPayNI.IsNull("dblEeT2ErTEarn"))
                {
                    rcmd.Parameters.Add("@dblEeT2ErTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEeT2ErTEarn", SqlDbType.Float).Value = vdrPayNI.dblEeT2ErTEarn;
                }

                if (vdrPayNI.IsNull("dblErT2UELEarn"))
                {
                    rcmd.Parameters.Add("@dblErT2UELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErT2UELEarn", SqlDbType.Float).Value = vdrPayNI.dblErT2UELEarn;
                }

                if (vdrPayNI.IsNull("dblET2UELEarn"))
                {
                    rcmd.Parameters.Add("@dblET2UELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblET2UELEarn", SqlDbType.Float).Value = vdrPayNI.dblET2UELEarn;
                }

                if (vdrPayNI.IsNull("dblAboveUELEarn"))
                {
                    rcmd.Parameters.Add("@dblAboveUELEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAboveUELEarn", SqlDbType.Float).Value = vdrPayNI.dblAboveUELEarn;
                }

                // dblNIEE, dblNIER and dblNITotal are read straight from the row; no total is
                // computed here, so whatever the row holds is saved as given.
                if (vdrPayNI.IsNull("dblNIEE"))
                {
                    rcmd.Parameters.Add("@dblNIEE", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEE", SqlDbType.Float).Value = vdrPayNI.dblNIEE;
                }

                if (vdrPayNI.IsNull("dblNIER"))
                {
                    rcmd.Parameters.Add("@dblNIER", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIER", SqlDbType.Float).Value = vdrPayNI.dblNIER;
                }

                // A null dblNITotal is sent as 0d, so a missing total and a real zero total look
                // the same once saved.
                if (vdrPayNI.IsNull("dblNITotal"))
                {
                    rcmd.Parameters.Add("@dblNITotal", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNITotal", SqlDbType.Float).Value = vdrPayNI.dblNITotal;
                }

                if (vdrPayNI.IsNull("dblNIEeRebate"))
                {
                    rcmd.Parameters.Add("@dblNIEeRebate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEeRebate", SqlDbType.Float).Value = vdrPayNI.dblNIEeRebate;
                }

                if (vdrPayNI.IsNull("dblNIErRebate"))
                {
                    rcmd.Parameters.Add("@dblNIErRebate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIErRebate", SqlDbType.Float).Value = vdrPayNI.dblNIErRebate;
                }

                // dblNIHolAmt sits between dblNIErRebate and dblCOutEarn and has no BF counterpart
                // anywhere in this method.
                if (vdrPayNI.IsNull("dblNIHolAmt"))
                {
                    rcmd.Parameters.Add("@dblNIHolAmt", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIHolAmt", SqlDbType.Float).Value = vdrPayNI.dblNIHolAmt;
                }

                if (vdrPayNI.IsNull("dblCOutEarn"))
                {
                    rcmd.Parameters.Add("@dblCOutEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCOutEarn", SqlDbType.Float).Value = vdrPayNI.dblCOutEarn;
                }

                if (vdrPayNI.IsNull("dblCOutContributions"))
                {
                    rcmd.Parameters.Add("@dblCOutContributions", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCOutContributions", SqlDbType.Float).Value = vdrPayNI.dblCOutContributions;
                }

                // dblNIEeRefund pairs with dblNIErRefund from the start of the method; their BF
                // forms follow the refund code below.
                if (vdrPayNI.IsNull("dblNIEeRefund"))
                {
                    rcmd.Parameters.Add("@dblNIEeRefund", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNIEeRefund", SqlDbType.Float).Value = vdrPayNI.dblNIEeRefund;
                }

                // The only string parameter: NVarChar with no size set, so ADO.NET sizes it from
                // the value; a null strNIRefundNICode is sent as a zero-length string, not NULL.
                if (vdrPayNI.IsNull("strNIRefundNICode"))
                {
                    rcmd.Parameters.Add("@strNIRefundNICode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNIRefundNICode", SqlDbType.NVarChar).Value = vdrPayNI.strNIRefundNICode;
                }

                // From here BF and plain columns interleave differently: two BF refunds, then the
                // BF and plain UAP bands, then groups of three plain columns each followed by
                // their three BF twins.
                if (vdrPayNI.IsNull("dblBFNIErRefund"))
                {
                    rcmd.Parameters.Add("@dblBFNIErRefund", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIErRefund", SqlDbType.Float).Value = vdrPayNI.dblBFNIErRefund;
                }

                if (vdrPayNI.IsNull("dblBFNIEeRefund"))
                {
                    rcmd.Parameters.Add("@dblBFNIEeRefund", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFNIEeRefund", SqlDbType.Float).Value = vdrPayNI.dblBFNIEeRefund;
                }

                // dblBFET2UAP and dblBFUAP2UEL are added before their plain forms dblET2UAP and
                // dblUAP2UEL; with name binding this order does not change which value reaches
                // which placeholder.
                if (vdrPayNI.IsNull("dblBFET2UAP"))
                {
                    rcmd.Parameters.Add("@dblBFET2UAP", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFET2UAP", SqlDbType.Float).Value = vdrPayNI.dblBFET2UAP;
                }

                if (vdrPayNI.IsNull("dblBFUAP2UEL"))
                {
                    rcmd.Parameters.Add("@dblBFUAP2UEL", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFUAP2UEL", SqlDbType.Float).Value = vdrPayNI.dblBFUAP2UEL;
                }

                if (vdrPayNI.IsNull("dblET2UAP"))
                {
                    rcmd.Parameters.Add("@dblET2UAP", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblET2UAP", SqlDbType.Float).Value = vdrPayNI.dblET2UAP;
                }

                // Every parameter name here is the column name with @ in front, the pattern to
                // keep when a column is added.
                if (vdrPayNI.IsNull("dblUAP2UEL"))
                {
                    rcmd.Parameters.Add("@dblUAP2UEL", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblUAP2UEL", SqlDbType.Float).Value = vdrPayNI.dblUAP2UEL;
                }

                // First trio: dblLELToSecTEarn, dblSecTToPriTEarn and dblPriTToUAPEarn; their BF
                // versions follow directly.
                if (vdrPayNI.IsNull("dblLELToSecTEarn"))
                {
                    rcmd.Parameters.Add("@dblLELToSecTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLELToSecTEarn", SqlDbType.Float).Value = vdrPayNI.dblLELToSecTEarn;
                }

                if (vdrPayNI.IsNull("dblSecTToPriTEarn"))
                {
                    rcmd.Parameters.Add("@dblSecTToPriTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSecTToPriTEarn", SqlDbType.Float).Value = vdrPayNI.dblSecTToPriTEarn;
                }

                if (vdrPayNI.IsNull("dblPriTToUAPEarn"))
                {
                    rcmd.Parameters.Add("@dblPriTToUAPEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPriTToUAPEarn", SqlDbType.Float).Value = vdrPayNI.dblPriTToUAPEarn;
                }

                if (vdrPayNI.IsNull("dblBFLELToSecTEarn"))
                {
                    rcmd.Parameters.Add("@dblBFLELToSecTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLELToSecTEarn", SqlDbType.Float).Value = vdrPayNI.dblBFLELToSecTEarn;
                }

                if (vdrPayNI.IsNull("dblBFSecTToPriTEarn"))
                {
                    rcmd.Parameters.Add("@dblBFSecTToPriTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFSecTToPriTEarn", SqlDbType.Float).Value = vdrPayNI.dblBFSecTToPriTEarn;
                }

                if (vdrPayNI.IsNull("dblBFPriTToUAPEarn"))
                {
                    rcmd.Parameters.Add("@dblBFPriTToUAPEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFPriTToUAPEarn", SqlDbType.Float).Value = vdrPayNI.dblBFPriTToUAPEarn;
                }

                // The second trio uses the same names with PriT and SecT swapped:
                // dblLELToPriTEarn, dblPriTToSecTEarn and dblSecTToUAPEarn. Both trios are always
                // sent, so a row that fills only one trio still passes 0 for each column of the
                // other.
                if (vdrPayNI.IsNull("dblLELToPriTEarn"))
                {
                    rcmd.Parameters.Add("@dblLELToPriTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLELToPriTEarn", SqlDbType.Float).Value = vdrPayNI.dblLELToPriTEarn;
                }

                if (vdrPayNI.IsNull("dblPriTToSecTEarn"))
                {
                    rcmd.Parameters.Add("@dblPriTToSecTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPriTToSecTEarn", SqlDbType.Float).Value = vdrPayNI.dblPriTToSecTEarn;
                }

                if (vdrPayNI.IsNull("dblSecTToUAPEarn"))
                {
                    rcmd.Parameters.Add("@dblSecTToUAPEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSecTToUAPEarn", SqlDbType.Float).Value = vdrPayNI.dblSecTToUAPEarn;
                }

                if (vdrPayNI.IsNull("dblBFLELToPriTEarn"))
                {
                    rcmd.Parameters.Add("@dblBFLELToPriTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLELToPriTEarn", SqlDbType.Float).Value = vdrPayNI.dblBFLELToPriTEarn;
                }

                if (vdrPayNI.IsNull("dblBFPriTToSecTEarn"))
                {
                    rcmd.Parameters.Add("@dblBFPriTToSecTEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFPriTToSecTEarn", SqlDbType.Float).Value = vdrPayNI.dblBFPriTToSecTEarn;
                }

                if (vdrPayNI.IsNull("dblBFSecTToUAPEarn"))
                {
                    rcmd.Parameters.Add("@dblBFSecTToUAPEarn", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFSecTToUAPEarn", SqlDbType.Float).Value = vdrPayNI.dblBFSecTToUAPEarn;
                }

                // Final pair, plain then BF; after dblBFSecT2UEL the command holds all 58 row
                // parameters.
                if (vdrPayNI.IsNull("dblSecT2UEL"))
                {
                    rcmd.Parameters.Add("@dblSecT2UEL", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSecT2UEL", SqlDbType.Float).Value = vdrPayNI.dblSecT2UEL;
                }

                if (vdrPayNI.IsNull("dblBFSecT2UEL"))
                {
                    rcmd.Parameters.Add("@dblBFSecT2UEL", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFSecT2UEL", SqlDbType.Float).Value = vdrPayNI.dblBFSecT2UEL;
                }
            }
            catch (SqlException ex)
            {
                // Both catch blocks clear the flag and rethrow the caught exception; after a
                // failure partway through, the parameters already added stay on rcmd, since
                // nothing here removes them.
                blnFlag = false;

                throw ex;
            }
            catch (Exception ex)
            {
                blnFlag = false;

                throw ex;
            }
            // Reached only after every Add has succeeded.
            return blnFlag;
        }
        #endregion
    }
}
