/*
 * Groups several lists of standard WebAPI records in one object: shared reference lists such as
 * Company, AEGroup, Division, Location, EOYTotal and PensionFund, plus lists tied to specific
 * employees. Each list sits in a private field behind a plain get/set property with no checks,
 * copying or defaults. No constructor fills the fields, so every list is null until a caller
 * assigns it. A getter hands back the same list instance that was stored.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR.Classes.WebAPI.Complex
{
    public class EntityComplete
    {
        // standard refs
        private List<OBROTOR.Classes.WebAPI.Standard.Company> companys;
        /// <summary>
        /// The reference lists start null like the rest, and nothing in the class creates them, so
        /// code reading them has to allow for null before iterating.
        /// </summary>
        private List<OBROTOR.Classes.WebAPI.Standard.AEGroup> aeGroups;
        private List<OBROTOR.Classes.WebAPI.Standard.Division> divisions;
        private List<OBROTOR.Classes.WebAPI.Standard.Department> departments;
        private List<OBROTOR.Classes.WebAPI.Standard.Location> locations;
        private List<OBROTOR.Classes.WebAPI.Standard.EOYTotal> eoyTotals;
        private List<OBROTOR.Classes.WebAPI.Standard.AdditionDeduction> additionDeductions;
        private List<OBROTOR.Classes.WebAPI.Standard.PaymentSource> paymentSources;
        private List<OBROTOR.Classes.WebAPI.Standard.PensionFund> pensionFunds;

        // specific entity refs
        private List<OBROTOR.Classes.WebAPI.Standard.Employee> employees;
        /// <summary>
        /// Held apart from the reference lists above. Nothing here links EmployeePensionFund
        /// entries to Employees or PensionFunds, so whoever fills the lists keeps them consistent.
        /// </summary>
        private List<OBROTOR.Classes.WebAPI.Standard.EmployeePensionFund> employeePensionFunds;

        /// <summary>
        /// The setter stores the caller's list reference as it is, and null is accepted. Later Add
        /// or Remove calls the caller makes on that same list show through this property.
        /// </summary>
        public List<OBROTOR.Classes.WebAPI.Standard.Company> Companys
        {
            get
            {
                return companys;
            }
            set
            {
                companys = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.AEGroup> AEGroups
        {
            get
            {
                return aeGroups;
            }
            set
            {
                aeGroups = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.Division> Divisions
        {
            get
            {
                return divisions;
            }
            set
            {
                divisions = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.Department> Departments
        {
            get
            {
                return departments;
            }
            set
            {
                departments = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.Location> Locations
        {
            get
            {
                return locations;
            }
            set
            {
                locations = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.EOYTotal> EOYTotals
        {
            get
            {
                return eoyTotals;
            }
            set
            {
                eoyTotals = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.AdditionDeduction> AdditionDeductions
        {
            get
            {
                return additionDeductions;
            }
            set
            {
                additionDeductions = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.PaymentSource> PaymentSources
        {
            get
            {
                return paymentSources;
            }
            set
            {
                paymentSources = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.PensionFund> PensionFunds
        {
            get
            {
                return pensionFunds;
            }
            set
            {
                pensionFunds = value;
            }
        }

        /// <summary>
        /// Returns the stored reference directly, so changes a caller makes to the returned list
        /// alter this object's contents too.
        /// </summary>
        public List<OBROTOR.Classes.WebAPI.Standard.Employee> Employees
        {
            get
            {
                return employees;
            }
            set
            {
                employees = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.EmployeePensionFund> EmployeePensionFunds
        {
            get
            {
                return employeePensionFunds;
            }
            set
            {
                employeePensionFunds = value;
            }
        }

    }
}
