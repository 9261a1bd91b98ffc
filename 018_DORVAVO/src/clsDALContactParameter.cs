using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the contact procedures from a typed row.
    /// </summary>
    internal class clsDALContactParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstContact.tblContactRow vdrContact, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrContact.lngPKContact;
                }
                if (vdrContact.IsNull("strInvoicePrefix")) rcmd.Parameters.Add("@strInvoicePrefix", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strInvoicePrefix", SqlDbType.NVarChar).Value = vdrContact.strInvoicePrefix;
                if (vdrContact.IsNull("strInvoiceSuffix")) rcmd.Parameters.Add("@strInvoiceSuffix", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strInvoiceSuffix", SqlDbType.NVarChar).Value = vdrContact.strInvoiceSuffix;
                if (vdrContact.IsNull("lngFKLUTitle")) rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = vdrContact.lngFKLUTitle;
                if (vdrContact.IsNull("lngInvoiceNumberSeed")) rcmd.Parameters.Add("@lngInvoiceNumberSeed", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngInvoiceNumberSeed", SqlDbType.Int).Value = vdrContact.lngInvoiceNumberSeed;
                if (vdrContact.IsNull("strSurname")) rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = vdrContact.strSurname;
                if (vdrContact.IsNull("strForename")) rcmd.Parameters.Add("@strForename", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strForename", SqlDbType.NVarChar).Value = vdrContact.strForename;
                if (vdrContact.IsNull("strEmail")) rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = vdrContact.strEmail;
                if (vdrContact.IsNull("strEmailType")) rcmd.Parameters.Add("@strEmailType", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strEmailType", SqlDbType.NVarChar).Value = vdrContact.strEmailType;
                if (vdrContact.IsNull("blnEmailPreferred")) rcmd.Parameters.Add("@blnEmailPreferred", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnEmailPreferred", SqlDbType.Bit).Value = vdrContact.blnEmailPreferred;
                if (vdrContact.IsNull("strTelephoneNumber")) rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = vdrContact.strTelephoneNumber;
                if (vdrContact.IsNull("blnTelephoneMobile")) rcmd.Parameters.Add("@blnTelephoneMobile", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnTelephoneMobile", SqlDbType.Bit).Value = vdrContact.blnTelephoneMobile;
                if (vdrContact.IsNull("strTelephoneType")) rcmd.Parameters.Add("@strTelephoneType", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strTelephoneType", SqlDbType.NVarChar).Value = vdrContact.strTelephoneType;
                if (vdrContact.IsNull("blnTelephonePreferred")) rcmd.Parameters.Add("@blnTelephonePreferred", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnTelephonePreferred", SqlDbType.Bit).Value = vdrContact.blnTelephonePreferred;
                if (vdrContact.IsNull("strTelephoneExtension")) rcmd.Parameters.Add("@strTelephoneExtension", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strTelephoneExtension", SqlDbType.NVarChar).Value = vdrContact.strTelephoneExtension;
                if (vdrContact.IsNull("strFaxNumber")) rcmd.Parameters.Add("@strFaxNumber", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strFaxNumber", SqlDbType.NVarChar).Value = vdrContact.strFaxNumber;
                if (vdrContact.IsNull("blnFaxMobile")) rcmd.Parameters.Add("@blnFaxMobile", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnFaxMobile", SqlDbType.Bit).Value = vdrContact.blnFaxMobile;
                if (vdrContact.IsNull("strFaxType")) rcmd.Parameters.Add("@strFaxType", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strFaxType", SqlDbType.NVarChar).Value = vdrContact.strFaxType;
                if (vdrContact.IsNull("blnFaxPreferred")) rcmd.Parameters.Add("@blnFaxPreferred", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnFaxPreferred", SqlDbType.Bit).Value = vdrContact.blnFaxPreferred;
                if (vdrContact.IsNull("strFaxExtension")) rcmd.Parameters.Add("@strFaxExtension", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strFaxExtension", SqlDbType.NVarChar).Value = vdrContact.strFaxExtension;
                if (vdrContact.IsNull("blnBureau")) rcmd.Parameters.Add("@blnBureau", SqlDbType.Bit).Value = false;
                else rcmd.Parameters.Add("@blnBureau", SqlDbType.Bit).Value = vdrContact.blnBureau;
                if (vdrContact.IsNull("strCompanyName")) rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vdrContact.strCompanyName;
                if (vdrContact.IsNull("strBacsNo")) rcmd.Parameters.Add("@strBacsNo", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strBacsNo", SqlDbType.NVarChar).Value = vdrContact.strBacsNo;
                if (vdrContact.IsNull("strAddress1")) rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrContact.strAddress1;
                if (vdrContact.IsNull("strAddress2")) rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrContact.strAddress2;
                if (vdrContact.IsNull("strAddress3")) rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrContact.strAddress3;
                if (vdrContact.IsNull("strAddress4")) rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrContact.strAddress4;
                if (vdrContact.IsNull("strPostcode")) rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrContact.strPostcode;
                if (vdrContact.IsNull("strCountry")) rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = vdrContact.strCountry;
                if (vdrContact.IsNull("strLogoLocation")) rcmd.Parameters.Add("@strLogoLocation", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strLogoLocation", SqlDbType.NVarChar).Value = vdrContact.strLogoLocation;
                if (vdrContact.IsNull("strWebsite")) rcmd.Parameters.Add("@strWebsite", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strWebsite", SqlDbType.NVarChar).Value = vdrContact.strWebsite;
                if (vdrContact.IsNull("strWorkTimes")) rcmd.Parameters.Add("@strWorkTimes", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strWorkTimes", SqlDbType.NVarChar).Value = vdrContact.strWorkTimes;
                if (vdrContact.IsNull("strSignature")) rcmd.Parameters.Add("@strSignature", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSignature", SqlDbType.NVarChar).Value = vdrContact.strSignature;
                if (vdrContact.IsNull("strFooter")) rcmd.Parameters.Add("@strFooter", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strFooter", SqlDbType.NVarChar).Value = vdrContact.strFooter;
                if (vdrContact.IsNull("imgLogo")) rcmd.Parameters.Add("@imgLogo", SqlDbType.Image).Value = new byte[0];
                else rcmd.Parameters.Add("@imgLogo", SqlDbType.Image).Value = vdrContact.imgLogo;
                if (vdrContact.IsNull("strEmailSubject")) rcmd.Parameters.Add("@strEmailSubject", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strEmailSubject", SqlDbType.NVarChar).Value = vdrContact.strEmailSubject;
                if (vdrContact.IsNull("strEmailMessage")) rcmd.Parameters.Add("@strEmailMessage", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strEmailMessage", SqlDbType.NVarChar).Value = vdrContact.strEmailMessage;
                if (vdrContact.IsNull("strCompanyEmailSubject")) rcmd.Parameters.Add("@strCompanyEmailSubject", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strCompanyEmailSubject", SqlDbType.NVarChar).Value = vdrContact.strCompanyEmailSubject;
                if (vdrContact.IsNull("strCompanyEmailMessage")) rcmd.Parameters.Add("@strCompanyEmailMessage", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strCompanyEmailMessage", SqlDbType.NVarChar).Value = vdrContact.strCompanyEmailMessage;
                if (vdrContact.IsNull("strCompaniesHouseNumber")) rcmd.Parameters.Add("@strCompaniesHouseNumber", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strCompaniesHouseNumber", SqlDbType.NVarChar).Value = vdrContact.strCompaniesHouseNumber;
                if (vdrContact.IsNull("strVATNo")) rcmd.Parameters.Add("@strVATNo", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strVATNo", SqlDbType.NVarChar).Value = vdrContact.strVATNo;
                if (vdrContact.IsNull("strInvoicePaymentMessage")) rcmd.Parameters.Add("@strInvoicePaymentMessage", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strInvoicePaymentMessage", SqlDbType.NVarChar).Value = vdrContact.strInvoicePaymentMessage;
                if (vdrContact.IsNull("strInvoiceFooter")) rcmd.Parameters.Add("@strInvoiceFooter", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strInvoiceFooter", SqlDbType.NVarChar).Value = vdrContact.strInvoiceFooter;
                if (vdrContact.IsNull("lngFKPriceList")) rcmd.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = vdrContact.lngFKPriceList;
                if (vdrContact.IsNull("strInvoiceLogoLocation")) rcmd.Parameters.Add("@strInvoiceLogoLocation", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strInvoiceLogoLocation", SqlDbType.NVarChar).Value = vdrContact.strInvoiceLogoLocation;
                if (vdrContact.IsNull("imgInvoiceLogo")) rcmd.Parameters.Add("@imgInvoiceLogo", SqlDbType.Image).Value = new byte[0];
                else rcmd.Parameters.Add("@imgInvoiceLogo", SqlDbType.Image).Value = vdrContact.imgInvoiceLogo;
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
