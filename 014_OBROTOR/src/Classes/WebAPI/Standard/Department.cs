/*
 * Holds one record as public get/set auto-properties, five integers and three strings, with no
 * behaviour, so unset integers read 0 and unset strings read null.
 */
using System.Data.SqlClient;
using System.Xml.Serialization;
using OBROTOR.Classes.PayrollProcessing.Shared.Enumeration;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class Department
    {
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngPKDepartment { get; set; }
        public int lngWFKCompany { get; set; }
        public int lngWPKDepartment { get; set; }
        public string strDepartmentGLCode { get; set; }
        public string strDepartmentName { get; set; }
        public string strShortCode { get; set; }
    }
}
