using System;
using BRASAVEL.Classes.WebAPI.Standard;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic.Constants;
using Xunit;

namespace CyteFen.Tests
{
    public class ConversionTests
    {
        [Fact]
        public void APortalEmployeeIsCopiedOntoANewEmployeeRow()
        {
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.NewRow();
            new BRASAVEL.clsEmployee().SetRowDefaults(ref drEmployee);
            Employee objEmployee = new Employee { strSurname = "Smith", dtmJoinDate = new DateTime(2017, 5, 1), decSalary = 21000.50m };

            clsConversion.PopulateDataRowFromObject(drEmployee, objEmployee, true);

            Assert.Equal("Smith", drEmployee.strSurname);
            Assert.Equal(new DateTime(2017, 5, 1), drEmployee.dtmJoinDate);
            // A date the portal left unset is stored as the old default date.
            Assert.Equal(clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD, drEmployee.dtmDOB);
            // A decimal property fills the double column of the same name.
            Assert.Equal(21000.5, drEmployee.dblSalary);
        }

        [Fact]
        public void APortalEmployeeIsCopiedIntoNullCells()
        {
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.NewRow();
            Employee objEmployee = new Employee { strSurname = "Smith", decSalary = 21000.50m };

            clsConversion.PopulateDataRowFromObject(drEmployee, objEmployee, true);

            Assert.Equal("Smith", drEmployee["strSurname"]);
            Assert.Equal(21000.5, drEmployee["dblSalary"]);
        }
    }
}
