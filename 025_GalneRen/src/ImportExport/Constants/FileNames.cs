/*
 * Fixed CSV file names, one per record kind, so code that writes a file and code that reads it
 * agree on the name.
 */
namespace GalneRen.ImportExport.Constants
{
    public class FileNames
    {
        public const string strCompany = "Company.csv";
        public const string strEmployee = "Employee.csv";
        public const string strEmployeeBF = "EmployeeBF.csv";
        public const string strEmployeeBFNI = "EmployeeBFNI.csv";
        public const string strEmployeePension = "EmployeePension.csv";
        public const string strPension = "Pension.csv";
    }
}
