using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the P14/P60 NI work table procedures from a typed row.
    /// </summary>
    internal class clsDALTempP14P60NIParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempP14P60NI.lngPKTempP14P60NI;
                }
                if (vdrTempP14P60NI.IsNull("lngFKEmployee")) rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrTempP14P60NI.lngFKEmployee;
                if (vdrTempP14P60NI.IsNull("lngFKCompany")) rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrTempP14P60NI.lngFKCompany;
                if (vdrTempP14P60NI.IsNull("lngFKUser")) rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrTempP14P60NI.lngFKUser;
                if (vdrTempP14P60NI.IsNull("blnQPayMode")) rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = vdrTempP14P60NI.blnQPayMode;
                if (vdrTempP14P60NI.IsNull("strNICode1")) rcmd.Parameters.Add("@strNICode1", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strNICode1", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strNICode1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUP2LELEarn1")) rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUP2LELEarn1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblLEL2ETEarn1")) rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblLEL2ETEarn1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblET2UAPEarn1")) rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblET2UAPEarn1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUAP2UELEarn1")) rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUAP2UELEarn1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEE1")) rcmd.Parameters.Add("@dblSumOfdblNIEE1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEE1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEE1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIER1")) rcmd.Parameters.Add("@dblSumOfdblNIER1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIER1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIER1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRebate1")) rcmd.Parameters.Add("@dblSumOfdblNIEeRebate1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRebate1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRebate1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRebate1")) rcmd.Parameters.Add("@dblSumOfdblNIErRebate1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRebate1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRebate1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRefund1")) rcmd.Parameters.Add("@dblSumOfdblNIEeRefund1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRefund1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRefund1;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRefund1")) rcmd.Parameters.Add("@dblSumOfdblNIErRefund1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRefund1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRefund1;
                if (vdrTempP14P60NI.IsNull("strSCONCOMP1")) rcmd.Parameters.Add("@strSCONCOMP1", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMP1", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMP1;
                if (vdrTempP14P60NI.IsNull("strSCONCOMPSuffix1")) rcmd.Parameters.Add("@strSCONCOMPSuffix1", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMPSuffix1", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMPSuffix1;
                if (vdrTempP14P60NI.IsNull("lngECONSCONSelection1")) rcmd.Parameters.Add("@lngECONSCONSelection1", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngECONSCONSelection1", SqlDbType.Int).Value = vdrTempP14P60NI.lngECONSCONSelection1;
                if (vdrTempP14P60NI.IsNull("strNICode2")) rcmd.Parameters.Add("@strNICode2", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strNICode2", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strNICode2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUP2LELEarn2")) rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUP2LELEarn2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblLEL2ETEarn2")) rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblLEL2ETEarn2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblET2UAPEarn2")) rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblET2UAPEarn2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUAP2UELEarn2")) rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUAP2UELEarn2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEE2")) rcmd.Parameters.Add("@dblSumOfdblNIEE2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEE2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEE2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIER2")) rcmd.Parameters.Add("@dblSumOfdblNIER2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIER2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIER2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRebate2")) rcmd.Parameters.Add("@dblSumOfdblNIEeRebate2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRebate2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRebate2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRebate2")) rcmd.Parameters.Add("@dblSumOfdblNIErRebate2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRebate2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRebate2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRefund2")) rcmd.Parameters.Add("@dblSumOfdblNIEeRefund2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRefund2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRefund2;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRefund2")) rcmd.Parameters.Add("@dblSumOfdblNIErRefund2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRefund2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRefund2;
                if (vdrTempP14P60NI.IsNull("strSCONCOMP2")) rcmd.Parameters.Add("@strSCONCOMP2", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMP2", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMP2;
                if (vdrTempP14P60NI.IsNull("strSCONCOMPSuffix2")) rcmd.Parameters.Add("@strSCONCOMPSuffix2", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMPSuffix2", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMPSuffix2;
                if (vdrTempP14P60NI.IsNull("lngECONSCONSelection2")) rcmd.Parameters.Add("@lngECONSCONSelection2", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngECONSCONSelection2", SqlDbType.Int).Value = vdrTempP14P60NI.lngECONSCONSelection2;
                if (vdrTempP14P60NI.IsNull("strNICode3")) rcmd.Parameters.Add("@strNICode3", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strNICode3", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strNICode3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUP2LELEarn3")) rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUP2LELEarn3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblLEL2ETEarn3")) rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblLEL2ETEarn3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblET2UAPEarn3")) rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblET2UAPEarn3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUAP2UELEarn3")) rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUAP2UELEarn3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEE3")) rcmd.Parameters.Add("@dblSumOfdblNIEE3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEE3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEE3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIER3")) rcmd.Parameters.Add("@dblSumOfdblNIER3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIER3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIER3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRebate3")) rcmd.Parameters.Add("@dblSumOfdblNIEeRebate3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRebate3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRebate3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRebate3")) rcmd.Parameters.Add("@dblSumOfdblNIErRebate3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRebate3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRebate3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRefund3")) rcmd.Parameters.Add("@dblSumOfdblNIEeRefund3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRefund3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRefund3;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRefund3")) rcmd.Parameters.Add("@dblSumOfdblNIErRefund3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRefund3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRefund3;
                if (vdrTempP14P60NI.IsNull("strSCONCOMP3")) rcmd.Parameters.Add("@strSCONCOMP3", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMP3", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMP3;
                if (vdrTempP14P60NI.IsNull("strSCONCOMPSuffix3")) rcmd.Parameters.Add("@strSCONCOMPSuffix3", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMPSuffix3", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMPSuffix3;
                if (vdrTempP14P60NI.IsNull("lngECONSCONSelection3")) rcmd.Parameters.Add("@lngECONSCONSelection3", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngECONSCONSelection3", SqlDbType.Int).Value = vdrTempP14P60NI.lngECONSCONSelection3;
                if (vdrTempP14P60NI.IsNull("strNICode4")) rcmd.Parameters.Add("@strNICode4", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strNICode4", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strNICode4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUP2LELEarn4")) rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUP2LELEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUP2LELEarn4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblLEL2ETEarn4")) rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblLEL2ETEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblLEL2ETEarn4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblET2UAPEarn4")) rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblET2UAPEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblET2UAPEarn4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblUAP2UELEarn4")) rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblUAP2UELEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblUAP2UELEarn4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEE4")) rcmd.Parameters.Add("@dblSumOfdblNIEE4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEE4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEE4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIER4")) rcmd.Parameters.Add("@dblSumOfdblNIER4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIER4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIER4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRebate4")) rcmd.Parameters.Add("@dblSumOfdblNIEeRebate4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRebate4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRebate4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRebate4")) rcmd.Parameters.Add("@dblSumOfdblNIErRebate4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRebate4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRebate4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIEeRefund4")) rcmd.Parameters.Add("@dblSumOfdblNIEeRefund4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIEeRefund4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIEeRefund4;
                if (vdrTempP14P60NI.IsNull("dblSumOfdblNIErRefund4")) rcmd.Parameters.Add("@dblSumOfdblNIErRefund4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSumOfdblNIErRefund4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSumOfdblNIErRefund4;
                if (vdrTempP14P60NI.IsNull("strSCONCOMP4")) rcmd.Parameters.Add("@strSCONCOMP4", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMP4", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMP4;
                if (vdrTempP14P60NI.IsNull("strSCONCOMPSuffix4")) rcmd.Parameters.Add("@strSCONCOMPSuffix4", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSCONCOMPSuffix4", SqlDbType.NVarChar).Value = vdrTempP14P60NI.strSCONCOMPSuffix4;
                if (vdrTempP14P60NI.IsNull("lngECONSCONSelection4")) rcmd.Parameters.Add("@lngECONSCONSelection4", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngECONSCONSelection4", SqlDbType.Int).Value = vdrTempP14P60NI.lngECONSCONSelection4;
                if (vdrTempP14P60NI.IsNull("dblLELtoSecTearn1")) rcmd.Parameters.Add("@dblLELtoSecTearn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoSecTearn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoSecTearn1;
                if (vdrTempP14P60NI.IsNull("dblSecTtoPriTEarn1")) rcmd.Parameters.Add("@dblSecTtoPriTEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoPriTEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoPriTEarn1;
                if (vdrTempP14P60NI.IsNull("dblPriTtoUAPEarn1")) rcmd.Parameters.Add("@dblPriTtoUAPEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoUAPEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoUAPEarn1;
                if (vdrTempP14P60NI.IsNull("dblLELtoSecTearn2")) rcmd.Parameters.Add("@dblLELtoSecTearn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoSecTearn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoSecTearn2;
                if (vdrTempP14P60NI.IsNull("dblSecTtoPriTEarn2")) rcmd.Parameters.Add("@dblSecTtoPriTEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoPriTEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoPriTEarn2;
                if (vdrTempP14P60NI.IsNull("dblPriTtoUAPEarn2")) rcmd.Parameters.Add("@dblPriTtoUAPEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoUAPEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoUAPEarn2;
                if (vdrTempP14P60NI.IsNull("dblLELtoSecTearn3")) rcmd.Parameters.Add("@dblLELtoSecTearn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoSecTearn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoSecTearn3;
                if (vdrTempP14P60NI.IsNull("dblSecTtoPriTEarn3")) rcmd.Parameters.Add("@dblSecTtoPriTEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoPriTEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoPriTEarn3;
                if (vdrTempP14P60NI.IsNull("dblPriTtoUAPEarn3")) rcmd.Parameters.Add("@dblPriTtoUAPEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoUAPEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoUAPEarn3;
                if (vdrTempP14P60NI.IsNull("dblLELtoSecTearn4")) rcmd.Parameters.Add("@dblLELtoSecTearn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoSecTearn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoSecTearn4;
                if (vdrTempP14P60NI.IsNull("dblSecTtoPriTEarn4")) rcmd.Parameters.Add("@dblSecTtoPriTEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoPriTEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoPriTEarn4;
                if (vdrTempP14P60NI.IsNull("dblPriTtoUAPEarn4")) rcmd.Parameters.Add("@dblPriTtoUAPEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoUAPEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoUAPEarn4;
                if (vdrTempP14P60NI.IsNull("dblLELtoPriTearn1")) rcmd.Parameters.Add("@dblLELtoPriTearn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoPriTearn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoPriTearn1;
                if (vdrTempP14P60NI.IsNull("dblPriTtoSecTEarn1")) rcmd.Parameters.Add("@dblPriTtoSecTEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoSecTEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoSecTEarn1;
                if (vdrTempP14P60NI.IsNull("dblSecTtoUAPEarn1")) rcmd.Parameters.Add("@dblSecTtoUAPEarn1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoUAPEarn1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoUAPEarn1;
                if (vdrTempP14P60NI.IsNull("dblLELtoPriTearn2")) rcmd.Parameters.Add("@dblLELtoPriTearn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoPriTearn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoPriTearn2;
                if (vdrTempP14P60NI.IsNull("dblPriTtoSecTEarn2")) rcmd.Parameters.Add("@dblPriTtoSecTEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoSecTEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoSecTEarn2;
                if (vdrTempP14P60NI.IsNull("dblSecTtoUAPEarn2")) rcmd.Parameters.Add("@dblSecTtoUAPEarn2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoUAPEarn2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoUAPEarn2;
                if (vdrTempP14P60NI.IsNull("dblLELtoPriTearn3")) rcmd.Parameters.Add("@dblLELtoPriTearn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoPriTearn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoPriTearn3;
                if (vdrTempP14P60NI.IsNull("dblPriTtoSecTEarn3")) rcmd.Parameters.Add("@dblPriTtoSecTEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoSecTEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoSecTEarn3;
                if (vdrTempP14P60NI.IsNull("dblSecTtoUAPEarn3")) rcmd.Parameters.Add("@dblSecTtoUAPEarn3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoUAPEarn3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoUAPEarn3;
                if (vdrTempP14P60NI.IsNull("dblLELtoPriTearn4")) rcmd.Parameters.Add("@dblLELtoPriTearn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblLELtoPriTearn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblLELtoPriTearn4;
                if (vdrTempP14P60NI.IsNull("dblPriTtoSecTEarn4")) rcmd.Parameters.Add("@dblPriTtoSecTEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblPriTtoSecTEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblPriTtoSecTEarn4;
                if (vdrTempP14P60NI.IsNull("dblSecTtoUAPEarn4")) rcmd.Parameters.Add("@dblSecTtoUAPEarn4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecTtoUAPEarn4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecTtoUAPEarn4;
                if (vdrTempP14P60NI.IsNull("dblSecT2UEL1")) rcmd.Parameters.Add("@dblSecT2UEL1", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecT2UEL1", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecT2UEL1;
                if (vdrTempP14P60NI.IsNull("dblSecT2UEL2")) rcmd.Parameters.Add("@dblSecT2UEL2", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecT2UEL2", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecT2UEL2;
                if (vdrTempP14P60NI.IsNull("dblSecT2UEL3")) rcmd.Parameters.Add("@dblSecT2UEL3", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecT2UEL3", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecT2UEL3;
                if (vdrTempP14P60NI.IsNull("dblSecT2UEL4")) rcmd.Parameters.Add("@dblSecT2UEL4", SqlDbType.Float).Value = 0d;
                else rcmd.Parameters.Add("@dblSecT2UEL4", SqlDbType.Float).Value = vdrTempP14P60NI.dblSecT2UEL4;
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
