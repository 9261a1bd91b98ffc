/*
 * Wraps a single dstPortalEmployee.tblPortalEmployeeDataTable in a get/set property with no
 * checks, so the table may be null.
 */
using CyteFenDAL.Datasets.Standard;

namespace PortalShared.Messages
{
    public class clsEmployeeRequest
    {
        private dstPortalEmployee.tblPortalEmployeeDataTable _dtPortalEmployee;
        public dstPortalEmployee.tblPortalEmployeeDataTable dtPortalEmployee
        {
            get { return this._dtPortalEmployee; }
            set { this._dtPortalEmployee = value; }
        }
    }
}
