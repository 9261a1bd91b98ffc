/*
 * Mirrors CompanyComplete property by property, replacing each record with a clsResult. Company
 * and CompanySetting get one each, each of the eight record collections gets a list, and employees
 * get a list of EmployeeCompleteResult. Members are plain get/set properties over unset private
 * fields, so any part nobody fills reads as null.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Responses;

    public class CompanyCompleteResult
    {
        /// <summary>
        /// Company and CompanySetting each take a single clsResult, matching the single objects in
        /// CompanyComplete, while each collection gets its own list.
        /// </summary>
        clsResult _Company;
        clsResult _CompanySetting;
        List<clsResult> _AEGroups;
        List<clsResult> _Divisions;
        List<clsResult> _Departments;
        List<clsResult> _Locations;
        List<clsResult> _EOYTotals;
        List<clsResult> _AdditionDeductions;
        List<clsResult> _PaymentSources;
        List<clsResult> _PensionFunds;
        /// <summary>
        /// Employees nests EmployeeCompleteResult, so each employee's results keep their own
        /// structure instead of being flattened into one clsResult list.
        /// </summary>
        List<EmployeeCompleteResult> _Employees;

        public clsResult Company
        {
            get { return _Company; }
            set { _Company = value; }
        }
        public clsResult CompanySetting
        {
            get { return _CompanySetting; }
            set { _CompanySetting = value; }
        }
        public List<clsResult> AEGroups
        {
            get { return _AEGroups; }
            set { _AEGroups = value; }
        }
        public List<clsResult> Divisions
        {
            get { return _Divisions; }
            set { _Divisions = value; }
        }
        public List<clsResult> Departments
        {
            get { return _Departments; }
            set { _Departments = value; }
        }
        public List<clsResult> Locations
        {
            get { return _Locations; }
            set { _Locations = value; }
        }
        public List<clsResult> EOYTotals
        {
            get { return _EOYTotals; }
            set { _EOYTotals = value; }
        }
        public List<clsResult> AdditionDeductions
        {
            get { return _AdditionDeductions; }
            set { _AdditionDeductions = value; }
        }
        public List<clsResult> PaymentSources
        {
            get { return _PaymentSources; }
            set { _PaymentSources = value; }
        }
        public List<clsResult> PensionFunds
        {
            get { return _PensionFunds; }
            set { _PensionFunds = value; }
        }
        public List<EmployeeCompleteResult> Employees
        {
            get { return _Employees; }
            set { _Employees = value; }
        }
    }
}
