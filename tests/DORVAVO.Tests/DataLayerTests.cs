using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists.Table;
using Xunit;

namespace DORVAVO.Tests
{
    public class DataLayerTests
    {
        private const string strConfigConnection =
            "Data Source=127.0.0.1,1;Initial Catalog=norsavel;User ID=payroll;Password=payroll;Connect Timeout=2";

        [Fact]
        public void GetConnectionString_ReadsTheSettingAsTheProgramConfigOverridesIt()
        {
            string strConnection = "";

            Assert.True(new clsConnection().GetConnectionString(ref strConnection));
            Assert.Equal(strConfigConnection, strConnection);
        }

        [Fact]
        public void UserParameter_InsertSendsEveryColumnWithoutKeyAndNullsAsDefaults()
        {
            dstUser.tblUserDataTable dtUser = new dstUser.tblUserDataTable();
            dstUser.tblUserRow drUser = dtUser.NewtblUserRow();
            drUser.strUserName = "jsmith";
            drUser.blnSupervisor = true;
            drUser.lngFKCompany = 7;
            SqlCommand cmd = new SqlCommand();

            Assert.True(new clsDALUserParameter().SetParameter(ref cmd, drUser, clsEnum.enmSQLOperation.Insert));

            Assert.Equal(47, cmd.Parameters.Count);
            Assert.False(cmd.Parameters.Contains("@lngPK"));
            Assert.Equal("jsmith", cmd.Parameters["@strUserName"].Value);
            Assert.Equal(SqlDbType.NVarChar, cmd.Parameters["@strUserName"].SqlDbType);
            Assert.Equal(true, cmd.Parameters["@blnSupervisor"].Value);
            Assert.Equal(SqlDbType.Bit, cmd.Parameters["@blnSupervisor"].SqlDbType);
            Assert.Equal(7, cmd.Parameters["@lngFKCompany"].Value);
            // Null columns: "" for text, false for bits, 0 for ints, the default date for dates.
            Assert.Equal("", cmd.Parameters["@strPassword"].Value);
            Assert.Equal(false, cmd.Parameters["@blnLocked"].Value);
            Assert.Equal(0, cmd.Parameters["@lngFKEmployee"].Value);
            Assert.Equal(clsDefaultColumnValues.dtm_DEFAULT_VALUE, cmd.Parameters["@dtmLastLoggedIn"].Value);
            Assert.Equal(SqlDbType.DateTime, cmd.Parameters["@dtmLastLoggedIn"].SqlDbType);
        }

        [Fact]
        public void UserParameter_UpdateAddsTheKeyFirst()
        {
            dstUser.tblUserDataTable dtUser = new dstUser.tblUserDataTable();
            dstUser.tblUserRow drUser = dtUser.NewtblUserRow();
            drUser.lngPKUser = 42;
            SqlCommand cmd = new SqlCommand();

            new clsDALUserParameter().SetParameter(ref cmd, drUser, clsEnum.enmSQLOperation.Update);

            Assert.Equal(48, cmd.Parameters.Count);
            Assert.Equal("@lngPK", cmd.Parameters[0].ParameterName);
            Assert.Equal(SqlDbType.Int, cmd.Parameters[0].SqlDbType);
            Assert.Equal(42, cmd.Parameters[0].Value);
        }

        [Fact]
        public void VariantParameter_ObjectOverloadSendsEachTextFieldFromItsOwnField()
        {
            Variant objVariant = new Variant
            {
                strVPFileLocation = @"C:\VP", strBatchLockedUser = "jsmith", strBatchPath = @"C:\Batch",
                strImportFilePath = @"C:\Import", strPaySSFilePath = @"C:\PaySS", strCSVEmployeeImportPath = @"C:\EmpCSV",
                strCSVCompanyExportPath = @"C:\CoCSV", strCompanyName = "Acme Ltd", strTelephoneNumber = "01632 960000",
                strRenewWebsite = "renew.example", strOrderformWebsite = "order.example", strBulletinWebsite = "bulletin.example"
            };
            SqlCommand cmd = new SqlCommand();

            Assert.True(new clsDALVariantParameter().SetParameter(ref cmd, objVariant, clsEnum.enmSQLOperation.Insert));

            Assert.Equal(@"C:\VP", cmd.Parameters["@strVPFileLocation"].Value);
            Assert.Equal("jsmith", cmd.Parameters["@strBatchLockedUser"].Value);
            Assert.Equal(@"C:\Batch", cmd.Parameters["@strBatchPath"].Value);
            Assert.Equal(@"C:\Import", cmd.Parameters["@strImportFilePath"].Value);
            Assert.Equal(@"C:\PaySS", cmd.Parameters["@strPaySSFilePath"].Value);
            Assert.Equal(@"C:\EmpCSV", cmd.Parameters["@strCSVEmployeeImportPath"].Value);
            Assert.Equal(@"C:\CoCSV", cmd.Parameters["@strCSVCompanyExportPath"].Value);
            Assert.Equal("Acme Ltd", cmd.Parameters["@strCompanyName"].Value);
            Assert.Equal("01632 960000", cmd.Parameters["@strTelephoneNumber"].Value);
            Assert.Equal("renew.example", cmd.Parameters["@strRenewWebsite"].Value);
            Assert.Equal("order.example", cmd.Parameters["@strOrderformWebsite"].Value);
            Assert.Equal("bulletin.example", cmd.Parameters["@strBulletinWebsite"].Value);
        }

        [Fact]
        public void SelectRows_AgainstAnUnreachableServer_RethrowsTheSqlException()
        {
            dstUser.tblUserDataTable dtUser = new dstUser.tblUserDataTable();

            Assert.Throws<SqlException>(() => new clsDALUser().SelectRows(ref dtUser));
        }
    }
}
