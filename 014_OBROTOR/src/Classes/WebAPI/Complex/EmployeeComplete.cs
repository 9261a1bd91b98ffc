/*
 * Bundles one employee with its pension fund records for the web API. EmployeeCompleteResult has
 * the same two-part shape, holding one clsResult for the employee and a list of clsResult for the
 * funds.
 */
using System.Collections.Generic;
using OBROTOR.Classes.WebAPI.Standard;
using OBROTOR.Classes.WebAPI.Responses;

namespace OBROTOR.Classes.WebAPI.Complex
{
    public class EmployeeComplete
    {
        Employee _Employee;
        /// <summary>
        /// Neither list field has an initializer, and neither does _EmployeePensionFund below, so
        /// both lists start null and a caller must assign one before adding items.
        /// </summary>
        List<EmployeePensionFund> _EmployeePensionFunds;

        public Employee Employee
        {
            get { return _Employee; }
            set { _Employee = value; }
        }
        public List<EmployeePensionFund> EmployeePensionFunds
        {
            get { return _EmployeePensionFunds; }
            set { _EmployeePensionFunds = value; }
        }
    }

    public class EmployeeCompleteResult
    {
        clsResult _Employee;
        List<clsResult> _EmployeePensionFund;

        public clsResult Employee
        {
            get { return _Employee; }
            set { _Employee = value; }
        }
        public List<clsResult> EmployeePensionFunds
        {
            get { return _EmployeePensionFund; }
            set { _EmployeePensionFund = value; }
        }
    }
}
