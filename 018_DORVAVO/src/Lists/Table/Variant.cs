/*
 * Holds one variant's settings as plain settable properties: application title, link and file-path
 * settings, batch lock flags with the locking user, company contact details and website addresses.
 * No property checks or converts what it is given.
 */
namespace DORVAVO.Lists.Table
{
    public class Variant
    {
        public int lngPKVariant { get; set; }
        public int lngVariantType { get; set; }

        public string strApplicationTitle { get; set; }
        public bool blnEnableVPLink { get; set; }
        public string strVPFileLocation { get; set; }

        //Used for Batch Locking
        public bool blnVPImportLocked { get; set; }
        public bool blnBatchImportLocked { get; set; }
        public string strBatchLockedUser { get; set; }

        public string strBatchPath { get; set; }
        public string strImportFilePath { get; set; }
        public string strPaySSFilePath { get; set; }

        public string strCSVEmployeeImportPath { get; set; }
        public string strCSVCompanyExportPath { get; set; }

        public string strCompanyName { get; set; }
        public string strTelephoneNumber { get; set; }

        public string strRenewWebsite { get; set; }
        public string strOrderformWebsite { get; set; }
        public string strBulletinWebsite { get; set; }

        /// <summary>
        /// Only the key, the type and the title get starting values: 0, 0 and an empty string.
        /// Every other string property stays null and every bool stays false until it is set.
        /// </summary>
        public Variant()
            : base()
        {
            lngPKVariant = 0;
            lngVariantType = 0;
            strApplicationTitle = "";
        }
    }
}
