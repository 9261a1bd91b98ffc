/*
 * Holds ten lists of clsResult entries under the same property names as ChildEntityComplete, so
 * each record collection there has a matching list here. Every property is a plain get/set over a
 * private field, and there is no constructor. Each list therefore starts null and stays null for
 * any collection nobody sets.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Responses;

    public class ChildEntityCompleteResult
    {
        /// <summary>
        /// All ten fields share one element type, so only the property name tells which record
        /// collection a list belongs to; putting results under the wrong property still compiles.
        /// </summary>
        List<clsResult> _CompanySettings;
        List<clsResult> _AdditionDeductions;
        List<clsResult> _AEGroups;
        List<clsResult> _Departments;
        List<clsResult> _Divisions;
        List<clsResult> _EmployeePensionFunds;
        List<clsResult> _EOYTotals;
        List<clsResult> _Locations;
        List<clsResult> _PaymentSources;
        List<clsResult> _PensionFunds;

        /// <summary>
        /// The setter accepts null and keeps the caller's list reference, not a copy.
        /// </summary>
        public List<clsResult> CompanySettings
        {
            get { return _CompanySettings; }
            set { _CompanySettings = value; }
        }
        public List<clsResult> AdditionDeductions
        {
            get { return _AdditionDeductions; }
            set { _AdditionDeductions = value; }
        }
        public List<clsResult> AEGroups
        {
            get { return _AEGroups; }
            set { _AEGroups = value; }
        }
        public List<clsResult> Departments
        {
            get { return _Departments; }
            set { _Departments = value; }
        }
        public List<clsResult> Divisions
        {
            get { return _Divisions; }
            set { _Divisions = value; }
        }
        public List<clsResult> EmployeePensionFunds
        {
            get { return _EmployeePensionFunds; }
            set { _EmployeePensionFunds = value; }
        }
        public List<clsResult> EOYTotals
        {
            get { return _EOYTotals; }
            set { _EOYTotals = value; }
        }
        public List<clsResult> Locations
        {
            get { return _Locations; }
            set { _Locations = value; }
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
    }
}
