/*
 * Copies each column of one temporary-employee dataset row into named parameters on a SqlCommand
 * that the caller supplies and later runs. The single method walks the columns in a fixed order.
 * For each column it checks for DBNull first and uses a default in its place, so no parameter ever
 * carries DBNull: text becomes an empty string, integers 0, floats 0d, and dates
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE. The primary-key parameter is added first, and only for
 * updates. The command's parameter collection is added to without being cleared, so each call
 * appends a full set to whatever the command already holds.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Holds no fields, so one instance can serve any number of calls, and all of its work lands in
	/// the command passed in.
	/// </summary>
	internal class clsDALTempEmployeeParameter
	{
		public bool SetParameter(ref SqlCommand rcmd, dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, clsEnum.enmSQLOperation venmSQLOperation)
		{
			// Starts true and is set false only on the paths that rethrow, so a caller that gets a
			// return value always gets true; failure reaches the caller only as an exception.
			bool bResult = true;
			// The try covers every Add below, so a failure part-way leaves rcmd holding only the
			// parameters added before it.
			try
			{
				//If operation is update we need the PK too
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					// Only the Update branch binds the key, so for any other operation the
					// statement text must not use @lngPK. The key is read without the IsNull test
					// that every later column gets, so a row being updated must hold a key value.
					rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngPKTempEmployee;
				};
				// The IsNull test by column name comes before the property read because a typed
				// dataset row's column property throws when the stored value is DBNull; testing
				// first lets the code pick a default instead.
				if (vdrTempEmployee.IsNull("strStaffNo"))
				{
					// A null column is sent as an empty string, not DBNull, so the stored value
					// cannot tell a missing staff number from a blank one. Example: a row whose
					// strStaffNo is DBNull sends @strStaffNo = "", while a row holding "A12" sends
					// "A12".
					rcmd.Parameters.Add("@strStaffNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strStaffNo", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strStaffNo;
				};
				if (vdrTempEmployee.IsNull("strClientNumber"))
				{
					rcmd.Parameters.Add("@strClientNumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strClientNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strClientNumber;
				};
				if (vdrTempEmployee.IsNull("strTitle"))
				{
					rcmd.Parameters.Add("@strTitle", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTitle", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strTitle;
				};
				if (vdrTempEmployee.IsNull("strSurname"))
				{
					rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strSurname;
				};
				if (vdrTempEmployee.IsNull("strForenames"))
				{
					rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strForenames;
				};
				// Bound as SqlDbType.Char, SQL Server's fixed-length non-Unicode type, unlike the
				// NVarChar text columns; the flag-style Char columns further down follow the same
				// pattern and also default to an empty string.
				if (vdrTempEmployee.IsNull("strGender"))
				{
					rcmd.Parameters.Add("@strGender", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strGender", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strGender;
				};
				if (vdrTempEmployee.IsNull("strPassportNo"))
				{
					rcmd.Parameters.Add("@strPassportNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPassportNo", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strPassportNo;
				};
				// The four address lines and the postcode each default on their own. A row with
				// only strAddress1 filled therefore sends that value plus empty strings for
				// strAddress2 to strAddress4 and for strPostcode.
				if (vdrTempEmployee.IsNull("strAddress1"))
				{
					rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strAddress1;
				};
				if (vdrTempEmployee.IsNull("strAddress2"))
				{
					rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strAddress2;
				};
				if (vdrTempEmployee.IsNull("strAddress3"))
				{
					rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strAddress3;
				};
				if (vdrTempEmployee.IsNull("strAddress4"))
				{
					rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strAddress4;
				};
				if (vdrTempEmployee.IsNull("strPostcode"))
				{
					rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strPostcode;
				};
				if (vdrTempEmployee.IsNull("strForeignCountry"))
				{
					rcmd.Parameters.Add("@strForeignCountry", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strForeignCountry", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strForeignCountry;
				};
				if (vdrTempEmployee.IsNull("strEmailAddress"))
				{
					rcmd.Parameters.Add("@strEmailAddress", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEmailAddress", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strEmailAddress;
				};
				if (vdrTempEmployee.IsNull("strPhoneNumber"))
				{
					rcmd.Parameters.Add("@strPhoneNumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPhoneNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strPhoneNumber;
				};
				// Integer columns default to 0 when null, so once in the database a zero here
				// cannot be told apart from a missing value.
				if (vdrTempEmployee.IsNull("lngMaritalStatus"))
				{
					rcmd.Parameters.Add("@lngMaritalStatus", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngMaritalStatus", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngMaritalStatus;
				};
				// Date columns default to a shared constant rather than DBNull, so treating a
				// stored date as absent means comparing it against that same constant.
				if (vdrTempEmployee.IsNull("dtmDOB"))
				{
					// All seven date columns in this method (DOB, join, leave, director, pay, P45
					// date left, date processed) use this one constant, so changing it in
					// clsDefaultColumnValues changes the placeholder stored for all of them at
					// once.
					rcmd.Parameters.Add("@dtmDOB", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDOB", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmDOB;
				};
				if (vdrTempEmployee.IsNull("dtmJoinDate"))
				{
					rcmd.Parameters.Add("@dtmJoinDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmJoinDate", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmJoinDate;
				};
				if (vdrTempEmployee.IsNull("dtmLeaveDate"))
				{
					rcmd.Parameters.Add("@dtmLeaveDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmLeaveDate", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmLeaveDate;
				};
				if (vdrTempEmployee.IsNull("strDirector"))
				{
					rcmd.Parameters.Add("@strDirector", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strDirector", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strDirector;
				};
				if (vdrTempEmployee.IsNull("dtmDirectorDate"))
				{
					rcmd.Parameters.Add("@dtmDirectorDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDirectorDate", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmDirectorDate;
				};
				if (vdrTempEmployee.IsNull("strCurrentTaxCode"))
				{
					rcmd.Parameters.Add("@strCurrentTaxCode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCurrentTaxCode", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strCurrentTaxCode;
				};
				if (vdrTempEmployee.IsNull("strCumulativeTaxBasis"))
				{
					rcmd.Parameters.Add("@strCumulativeTaxBasis", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCumulativeTaxBasis", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strCumulativeTaxBasis;
				};
				if (vdrTempEmployee.IsNull("strNINumber"))
				{
					rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strNINumber;
				};
				if (vdrTempEmployee.IsNull("strNICode"))
				{
					rcmd.Parameters.Add("@strNICode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strNICode", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strNICode;
				};
				// Float columns are bound as SqlDbType.Float and default to 0d; the d suffix makes
				// the boxed default a double. Example: a null dblPayRate sends 0.0, while 12.5 in
				// the row sends 12.5.
				if (vdrTempEmployee.IsNull("dblPayRate"))
				{
					rcmd.Parameters.Add("@dblPayRate", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblPayRate", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblPayRate;
				};
				// strSalaried and dblSalary are bound separately with no check between the flag
				// and the amount. A row with an empty strSalaried and dblSalary of 25000 is sent
				// exactly as it stands.
				if (vdrTempEmployee.IsNull("strSalaried"))
				{
					rcmd.Parameters.Add("@strSalaried", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSalaried", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strSalaried;
				};
				if (vdrTempEmployee.IsNull("dblSalary"))
				{
					rcmd.Parameters.Add("@dblSalary", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSalary", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblSalary;
				};
				if (vdrTempEmployee.IsNull("dtmPayDate"))
				{
					rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmPayDate;
				};
				if (vdrTempEmployee.IsNull("dblStdHours"))
				{
					rcmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblStdHours;
				};
				if (vdrTempEmployee.IsNull("strHolidayHours"))
				{
					rcmd.Parameters.Add("@strHolidayHours", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strHolidayHours", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strHolidayHours;
				};
				if (vdrTempEmployee.IsNull("dblHolsAllowance"))
				{
					rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblHolsAllowance;
				};
				if (vdrTempEmployee.IsNull("dblHolsTaken"))
				{
					rcmd.Parameters.Add("@dblHolsTaken", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolsTaken", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblHolsTaken;
				};
				if (vdrTempEmployee.IsNull("dblHolidayCredits"))
				{
					rcmd.Parameters.Add("@dblHolidayCredits", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolidayCredits", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblHolidayCredits;
				};
				if (vdrTempEmployee.IsNull("dblHolidayGPPer"))
				{
					rcmd.Parameters.Add("@dblHolidayGPPer", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolidayGPPer", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblHolidayGPPer;
				};
				if (vdrTempEmployee.IsNull("strIRPRNumber"))
				{
					rcmd.Parameters.Add("@strIRPRNumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strIRPRNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strIRPRNumber;
				};
				// The bank detail columns are all NVarChar, and a null strBankSortCode or
				// strBankAccountNo is sent as an empty string rather than rejected; no check on
				// account details happens in this method.
				if (vdrTempEmployee.IsNull("strBankName"))
				{
					rcmd.Parameters.Add("@strBankName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strBankName;
				};
				if (vdrTempEmployee.IsNull("strBankSortCode"))
				{
					rcmd.Parameters.Add("@strBankSortCode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankSortCode", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strBankSortCode;
				};
				if (vdrTempEmployee.IsNull("strBankBranch"))
				{
					rcmd.Parameters.Add("@strBankBranch", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankBranch", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strBankBranch;
				};
				if (vdrTempEmployee.IsNull("strBankAccountNo"))
				{
					rcmd.Parameters.Add("@strBankAccountNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankAccountNo", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strBankAccountNo;
				};
				if (vdrTempEmployee.IsNull("strBankAccountName"))
				{
					rcmd.Parameters.Add("@strBankAccountName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBankAccountName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strBankAccountName;
				};
				if (vdrTempEmployee.IsNull("strBuildingSocietyRollNo"))
				{
					rcmd.Parameters.Add("@strBuildingSocietyRollNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBuildingSocietyRollNo", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strBuildingSocietyRollNo;
				};
				if (vdrTempEmployee.IsNull("strDepartmentName"))
				{
					rcmd.Parameters.Add("@strDepartmentName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strDepartmentName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strDepartmentName;
				};
				if (vdrTempEmployee.IsNull("strDivisionName"))
				{
					rcmd.Parameters.Add("@strDivisionName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strDivisionName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strDivisionName;
				};
				if (vdrTempEmployee.IsNull("strLocationName"))
				{
					rcmd.Parameters.Add("@strLocationName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strLocationName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strLocationName;
				};
				if (vdrTempEmployee.IsNull("strPayrollStatus"))
				{
					rcmd.Parameters.Add("@strPayrollStatus", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPayrollStatus", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strPayrollStatus;
				};
				if (vdrTempEmployee.IsNull("lngPayMethod"))
				{
					rcmd.Parameters.Add("@lngPayMethod", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngPayMethod", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngPayMethod;
				};
				if (vdrTempEmployee.IsNull("strPayFrequency"))
				{
					rcmd.Parameters.Add("@strPayFrequency", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPayFrequency", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strPayFrequency;
				};
				if (vdrTempEmployee.IsNull("strUserDefinedFlag1"))
				{
					rcmd.Parameters.Add("@strUserDefinedFlag1", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strUserDefinedFlag1", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strUserDefinedFlag1;
				};
				if (vdrTempEmployee.IsNull("strIrregularPayment"))
				{
					rcmd.Parameters.Add("@strIrregularPayment", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strIrregularPayment", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strIrregularPayment;
				};
				if (vdrTempEmployee.IsNull("strNormalHoursWorked"))
				{
					rcmd.Parameters.Add("@strNormalHoursWorked", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strNormalHoursWorked", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strNormalHoursWorked;
				};
				// The P45 group from dblP45GP to lngP45LatsPayPeriod follows the same rules as the
				// rest: floats default to 0d, lngP45TaxDistrict and lngP45LatsPayPeriod to 0, text
				// to an empty string, and dtmP45DateLeft to the shared date default.
				if (vdrTempEmployee.IsNull("dblP45GP"))
				{
					rcmd.Parameters.Add("@dblP45GP", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblP45GP", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblP45GP;
				};
				if (vdrTempEmployee.IsNull("dblP45Tax"))
				{
					rcmd.Parameters.Add("@dblP45Tax", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblP45Tax", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblP45Tax;
				};
				if (vdrTempEmployee.IsNull("lngP45TaxDistrict"))
				{
					rcmd.Parameters.Add("@lngP45TaxDistrict", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngP45TaxDistrict", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngP45TaxDistrict;
				};
				if (vdrTempEmployee.IsNull("strP45TaxRef"))
				{
					rcmd.Parameters.Add("@strP45TaxRef", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP45TaxRef", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strP45TaxRef;
				};
				if (vdrTempEmployee.IsNull("dtmP45DateLeft"))
				{
					rcmd.Parameters.Add("@dtmP45DateLeft", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmP45DateLeft", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmP45DateLeft;
				};
				if (vdrTempEmployee.IsNull("strP45TaxCode"))
				{
					rcmd.Parameters.Add("@strP45TaxCode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP45TaxCode", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strP45TaxCode;
				};
				if (vdrTempEmployee.IsNull("strP45EmpCumTaxBasis"))
				{
					rcmd.Parameters.Add("@strP45EmpCumTaxBasis", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP45EmpCumTaxBasis", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strP45EmpCumTaxBasis;
				};
				if (vdrTempEmployee.IsNull("strP45EmpSloan"))
				{
					rcmd.Parameters.Add("@strP45EmpSloan", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP45EmpSloan", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strP45EmpSloan;
				};
				if (vdrTempEmployee.IsNull("strP45Weekly"))
				{
					rcmd.Parameters.Add("@strP45Weekly", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP45Weekly", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strP45Weekly;
				};
				if (vdrTempEmployee.IsNull("strP45NoPayUntilApril"))
				{
					rcmd.Parameters.Add("@strP45NoPayUntilApril", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP45NoPayUntilApril", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strP45NoPayUntilApril;
				};
				if (vdrTempEmployee.IsNull("lngP45LatsPayPeriod"))
				{
					rcmd.Parameters.Add("@lngP45LatsPayPeriod", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngP45LatsPayPeriod", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngP45LatsPayPeriod;
				};
				if (vdrTempEmployee.IsNull("strP46Option"))
				{
					rcmd.Parameters.Add("@strP46Option", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP46Option", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strP46Option;
				};
				if (vdrTempEmployee.IsNull("strSubContractor"))
				{
					rcmd.Parameters.Add("@strSubContractor", System.Data.SqlDbType.Char).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSubContractor", System.Data.SqlDbType.Char).Value = vdrTempEmployee.strSubContractor;
				};
				if (vdrTempEmployee.IsNull("lngBusinessType"))
				{
					rcmd.Parameters.Add("@lngBusinessType", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngBusinessType", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngBusinessType;
				};
				// This identifier column is read and bound as a floating-point number, as
				// dblPartenrshipUTR is further down, with 0d used when the column is null.
				if (vdrTempEmployee.IsNull("dblSubContractorUTR"))
				{
					rcmd.Parameters.Add("@dblSubContractorUTR", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSubContractorUTR", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblSubContractorUTR;
				};
				if (vdrTempEmployee.IsNull("strVerificationNo"))
				{
					rcmd.Parameters.Add("@strVerificationNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strVerificationNo", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strVerificationNo;
				};
				if (vdrTempEmployee.IsNull("strTradingName"))
				{
					rcmd.Parameters.Add("@strTradingName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTradingName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strTradingName;
				};
				if (vdrTempEmployee.IsNull("strCompanyRegNo"))
				{
					rcmd.Parameters.Add("@strCompanyRegNo", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCompanyRegNo", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strCompanyRegNo;
				};
				if (vdrTempEmployee.IsNull("dblPartenrshipUTR"))
				{
					rcmd.Parameters.Add("@dblPartenrshipUTR", System.Data.SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblPartenrshipUTR", System.Data.SqlDbType.Float).Value = vdrTempEmployee.dblPartenrshipUTR;
				};
				if (vdrTempEmployee.IsNull("strPartnershipName"))
				{
					rcmd.Parameters.Add("@strPartnershipName", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPartnershipName", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strPartnershipName;
				};
				// Like the other integer columns, lngStatusEnum defaults to 0, so a row with no
				// status is saved with whatever status 0 stands for.
				if (vdrTempEmployee.IsNull("lngStatusEnum"))
				{
					rcmd.Parameters.Add("@lngStatusEnum", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngStatusEnum", System.Data.SqlDbType.Int).Value = vdrTempEmployee.lngStatusEnum;
				};
				if (vdrTempEmployee.IsNull("dtmDateProcessed"))
				{
					rcmd.Parameters.Add("@dtmDateProcessed", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDateProcessed", System.Data.SqlDbType.DateTime).Value = vdrTempEmployee.dtmDateProcessed;
				};
				// @strError is the only parameter bound as VarChar rather than NVarChar, so its
				// text is sent as non-Unicode while the other free-text columns are sent as
				// Unicode.
				if (vdrTempEmployee.IsNull("strError"))
				{
					rcmd.Parameters.Add("@strError", System.Data.SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strError", System.Data.SqlDbType.VarChar).Value = vdrTempEmployee.strError;
				};
				// strVATNumber is the last parameter added. A new column on the row and in the SQL
				// needs its own matching block here, because parameters are written out by hand,
				// not generated from the table.
				if (vdrTempEmployee.IsNull("strVATNumber"))
				{
					rcmd.Parameters.Add("@strVATNumber", System.Data.SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strVATNumber", System.Data.SqlDbType.NVarChar).Value = vdrTempEmployee.strVATNumber;
				};
			}
			catch (SqlException objSQLException)
			{
				bResult = false;
				// Rethrowing the caught object keeps the exception's type, so calling code can
				// still catch it as a SqlException.
				throw objSQLException;
			}
			catch (Exception objException)
			{
				bResult = false;
				// Any other exception, such as one from a null rcmd or from reading a column
				// property, is passed on as well. Neither catch block removes parameters already
				// added to rcmd.
				throw objException;
			};
			// Reached only when every column has been bound, so true here means rcmd now holds the
			// full parameter set.
			return bResult;
		}
	}
}
