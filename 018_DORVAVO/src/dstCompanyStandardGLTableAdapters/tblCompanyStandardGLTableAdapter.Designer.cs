#pragma warning disable 1591

namespace DORVAVO.dstCompanyStandardGLTableAdapters {
    public partial class tblCompanyStandardGLTableAdapter : global::System.ComponentModel.Component {

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(int lngFKCompany, global::System.Nullable<int> lngFKBS_TaxPaid, global::System.Nullable<int> lngFKBS_NetEmployeeNI, global::System.Nullable<int> lngFKBS_NetEmployerNI, global::System.Nullable<int> lngFKBS_EmployeePension, global::System.Nullable<int> lngFKBS_EmployerPension, global::System.Nullable<int> lngFKBS_StudentLoan, global::System.Nullable<int> lngFKBS_NetPay, global::System.Nullable<int> lngFKBS_SSPRecovery, global::System.Nullable<int> lngFKBS_SMPRecovery, global::System.Nullable<int> lngFKBS_SMPCompensation, global::System.Nullable<int> lngFKBS_SAPRecovery, global::System.Nullable<int> lngFKBS_SAPCompensation, global::System.Nullable<int> lngFKBS_SPPRecovery, global::System.Nullable<int> lngFKBS_SPPCompensation, global::System.Nullable<int> lngFKBS_ASPRecovery, global::System.Nullable<int> lngFKBS_ASPCompensation, global::System.Nullable<int> lngFKBS_AEODeductions, global::System.Nullable<int> lngFKBS_LoanDeductions, global::System.Nullable<int> lngFKPL_BasicPay, global::System.Nullable<int> lngFKPL_TotalGrossPay, global::System.Nullable<int> lngFKPL_EmployerPension, global::System.Nullable<int> lngFKPL_NetEmployerNI, global::System.Nullable<int> lngFKPL_AEOAdminCharges, global::System.Nullable<int> lngFKPL_SSPPaid, global::System.Nullable<int> lngFKPL_SMPPaid, global::System.Nullable<int> lngFKPL_SAPPaid, global::System.Nullable<int> lngFKPL_SPPPaid, global::System.Nullable<int> lngFKPL_ASPPaid, global::System.Nullable<int> lngFKPL_SSPRecovery, global::System.Nullable<int> lngFKPL_SMPRecovery, global::System.Nullable<int> lngFKPL_SMPCompensation, global::System.Nullable<int> lngFKPL_SAPRecovery, global::System.Nullable<int> lngFKPL_SAPCompensation, global::System.Nullable<int> lngFKPL_SPPRecovery, global::System.Nullable<int> lngFKPL_SPPCompensation, global::System.Nullable<int> lngFKPL_ASPRecovery, global::System.Nullable<int> lngFKPL_ASPCompensation, global::System.Nullable<int> lngFKPLSalarayExchange, int lngFKBS_ShPPRecovery, int lngFKBS_ShPPCompensation, int lngFKPL_ShPPRecovery, int lngFKPL_ShPPCompensation, int lngFKPL_ShPPPaid) {
            this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKCompany));
            if ((lngFKBS_TaxPaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKBS_TaxPaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_NetEmployeeNI.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKBS_NetEmployeeNI.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_NetEmployerNI.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKBS_NetEmployerNI.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_EmployeePension.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngFKBS_EmployeePension.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_EmployerPension.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((int)(lngFKBS_EmployerPension.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_StudentLoan.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[6].Value = ((int)(lngFKBS_StudentLoan.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_NetPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[7].Value = ((int)(lngFKBS_NetPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SSPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[8].Value = ((int)(lngFKBS_SSPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[8].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SMPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((int)(lngFKBS_SMPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SMPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((int)(lngFKBS_SMPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SAPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((int)(lngFKBS_SAPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SAPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((int)(lngFKBS_SAPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SPPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[13].Value = ((int)(lngFKBS_SPPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_SPPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((int)(lngFKBS_SPPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_ASPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((int)(lngFKBS_ASPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_ASPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[16].Value = ((int)(lngFKBS_ASPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_AEODeductions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((int)(lngFKBS_AEODeductions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((lngFKBS_LoanDeductions.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[18].Value = ((int)(lngFKBS_LoanDeductions.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_BasicPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((int)(lngFKPL_BasicPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_TotalGrossPay.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((int)(lngFKPL_TotalGrossPay.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_EmployerPension.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[21].Value = ((int)(lngFKPL_EmployerPension.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_NetEmployerNI.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((int)(lngFKPL_NetEmployerNI.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_AEOAdminCharges.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((int)(lngFKPL_AEOAdminCharges.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SSPPaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((int)(lngFKPL_SSPPaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SMPPaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((int)(lngFKPL_SMPPaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SAPPaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((int)(lngFKPL_SAPPaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SPPPaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((int)(lngFKPL_SPPPaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_ASPPaid.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((int)(lngFKPL_ASPPaid.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SSPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[29].Value = ((int)(lngFKPL_SSPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SMPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((int)(lngFKPL_SMPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SMPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((int)(lngFKPL_SMPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SAPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((int)(lngFKPL_SAPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SAPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((int)(lngFKPL_SAPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SPPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((int)(lngFKPL_SPPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_SPPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((int)(lngFKPL_SPPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_ASPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((int)(lngFKPL_ASPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            if ((lngFKPL_ASPCompensation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[37].Value = ((int)(lngFKPL_ASPCompensation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            if ((lngFKPLSalarayExchange.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((int)(lngFKPLSalarayExchange.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[39].Value = ((int)(lngFKBS_ShPPRecovery));
            this.Adapter.InsertCommand.Parameters[40].Value = ((int)(lngFKBS_ShPPCompensation));
            this.Adapter.InsertCommand.Parameters[41].Value = ((int)(lngFKPL_ShPPRecovery));
            this.Adapter.InsertCommand.Parameters[42].Value = ((int)(lngFKPL_ShPPCompensation));
            this.Adapter.InsertCommand.Parameters[43].Value = ((int)(lngFKPL_ShPPPaid));
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
