using System.Web;

namespace PortalShared.Messages
{
    /// <summary>
    /// Response to an employee request, with the result and the employee rows.
    /// </summary>
    public class clsEmployeeResponse
    {
        private clsResult _objResult;
        private CyteFenDAL.Datasets.Standard.dstPortalEmployee.tblPortalEmployeeDataTable _dtPortalEmployee;

        /// <summary>
        /// Represents the result of the employee request such as success or failure etc.
        /// </summary>
        public clsResult objResult
        {
            get { return _objResult; }
            set { _objResult = value; }
        }

        /// <summary>
        /// A portal employee data table.
        /// </summary>
        public CyteFenDAL.Datasets.Standard.dstPortalEmployee.tblPortalEmployeeDataTable dtPortalEmployee
        {
            get { return _dtPortalEmployee; }
            set { _dtPortalEmployee = value; }
        }

    }
}
