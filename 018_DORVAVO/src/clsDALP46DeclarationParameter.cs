/*
 * Copies the values of one typed P46 declaration row into named SqlCommand parameters for the
 * insert and update procedures. Each column is checked with IsNull before its typed property is
 * read. A null column is sent as 0, false or an empty string depending on its type, so no
 * parameter added here carries DBNull. Only the Update operation adds the key parameter.
 */
using System;
using System.Data;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using DORVAVO;


namespace DORVAVO
{
	/// <summary>
	/// Summary description for clsDALP46DeclarationParameter.
	/// </summary>
internal class clsDALP46DeclarationParameter
{	
        
        /// <summary>
        /// Adds the parameters to the command object the caller passes in. It returns true whenever
        /// it returns normally, because each path that sets the flag to false then rethrows.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool pblnSuccessfull = true;
            try
            {
                // Any operation other than Update, Insert included, skips the key parameter. The
                // rest of the parameter list is the same for both operations.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update){
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP46Declaration.lngPKP46Declaration;
                }
                // Reading the typed property of a null column throws StrongTypingException, so
                // IsNull is checked first, by column name. Each name must match a column in the
                // dataset, or IsNull throws. A row with a null lngFKEmployee sends
                // "@lngFKEmployee" = 0, which the procedure cannot tell apart from a stored 0.
                if (vdrP46Declaration.IsNull("lngFKEmployee")){
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }else{
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrP46Declaration.lngFKEmployee;
                }if (vdrP46Declaration.IsNull("blnDeclaration1")){
                    rcmd.Parameters.Add("@blnDeclaration1", SqlDbType.Bit).Value = false;
                }else{
                    rcmd.Parameters.Add("@blnDeclaration1", SqlDbType.Bit).Value = vdrP46Declaration.blnDeclaration1;
                }if (vdrP46Declaration.IsNull("blnDeclaration2")){
                    rcmd.Parameters.Add("@blnDeclaration2", SqlDbType.Bit).Value = false;
                }else{
                    rcmd.Parameters.Add("@blnDeclaration2", SqlDbType.Bit).Value = vdrP46Declaration.blnDeclaration2;
                }if (vdrP46Declaration.IsNull("blnDeclaration3")){
                    rcmd.Parameters.Add("@blnDeclaration3", SqlDbType.Bit).Value = false;
                }else{
                    rcmd.Parameters.Add("@blnDeclaration3", SqlDbType.Bit).Value = vdrP46Declaration.blnDeclaration3;
                }if (vdrP46Declaration.IsNull("lngP46Class")){
                    rcmd.Parameters.Add("@lngP46Class", SqlDbType.Int).Value = 0;
                }else{
                    rcmd.Parameters.Add("@lngP46Class", SqlDbType.Int).Value = vdrP46Declaration.lngP46Class;
                }if (vdrP46Declaration.IsNull("strP46CorrelationID")){
                    // A null text column is sent as an empty string. NVarChar is given no size
                    // here, so SqlClient sizes the parameter from the value it is given.
                    rcmd.Parameters.Add("@strP46CorrelationID", SqlDbType.NVarChar).Value = "";
                }else{
                    rcmd.Parameters.Add("@strP46CorrelationID", SqlDbType.NVarChar).Value = vdrP46Declaration.strP46CorrelationID;
                }if (vdrP46Declaration.IsNull("strP46Status")){
                    rcmd.Parameters.Add("@strP46Status", SqlDbType.NVarChar).Value = "";
                }else{
                    rcmd.Parameters.Add("@strP46Status", SqlDbType.NVarChar).Value = vdrP46Declaration.strP46Status;
                }if (vdrP46Declaration.IsNull("blnPrinted")){
                    rcmd.Parameters.Add("@blnPrinted", SqlDbType.Bit).Value = false;
                }else{
                    rcmd.Parameters.Add("@blnPrinted", SqlDbType.Bit).Value = vdrP46Declaration.blnPrinted;
                }if (vdrP46Declaration.IsNull("strP46Error")){
                    rcmd.Parameters.Add("@strP46Error", SqlDbType.NVarChar).Value = "";
                }else{
                    rcmd.Parameters.Add("@strP46Error", SqlDbType.NVarChar).Value = vdrP46Declaration.strP46Error;
                }if (vdrP46Declaration.IsNull("blnSLoan")){
                    rcmd.Parameters.Add("@blnSLoan", SqlDbType.Bit).Value = false;
                }else{
                    rcmd.Parameters.Add("@blnSLoan", SqlDbType.Bit).Value = vdrP46Declaration.blnSLoan;
                }if (vdrP46Declaration.IsNull("BLNDECLARATION4")){
                    rcmd.Parameters.Add("@BLNDECLARATION4", SqlDbType.Bit).Value = false;
                }else{
                    rcmd.Parameters.Add("@BLNDECLARATION4", SqlDbType.Bit).Value = vdrP46Declaration.BLNDECLARATION4;
                }


            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                pblnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                pblnSuccessfull = false;
                throw exc;
            }
            return pblnSuccessfull;
        }
}
}
