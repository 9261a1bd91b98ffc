/*
 * Holds header rows for delimited company and employee data as four comma-separated string
 * constants. Being const, each value is copied into every assembly that uses it when that assembly
 * compiles, so a change here reaches those assemblies only after they are rebuilt.
 */
namespace GalneRen.ImportExport.Constants
{
    public class ColumnHeaders 
    {
        
        /// <summary>
        /// Company header names in order, separated by commas with no spaces. Unlike the three
        /// employee lists, this one does not begin with StaffNo.
        /// </summary>
        public const string strCompany = "CompanyName,Address1,Address2,Address3,Address4,Postcode,Country,PhoneNumber,TaxDistrict,TaxRef,TaxDistName,lngNICMethod,lngCalculationType,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,PayFrequency,ClientNumber,Section,EmailAddress,AccountOfficeRef,AccountOffice,EmailPassword,UserDefinedLabel1,UserDefinedLabel2,UserDefinedLabel3,UserDefinedLabel4,UserDefinedLabel5,ECON,ECONSuffix,PayslipType,COTAXUTR,SAUTR,DutyStart,DefaultAEPension,AllowTalmevikAssessWorkers,AEGroup,PaymentSource,PostponeAssessonDutyStart,WeeklyPostponement,TwoWeeklyPostponement,FourWeeklyPostponement,MonthlyPostponement,DefineOwnPostponementOnDutyStart,DelayAssessmentDate,PostponeNewEmployees,WeeklyPostponementNewEmp,TwoWeeklyPostponementNewEmp,FourWeeklyPostponementNewEmp,MonthlyPostponementNewEmp,WholeMonthPostponementOnNewEmp,PostponeAllNewEmps,EnableEJPostponement,WeeklyPostponementEJ,TwoWeeklyPostponementEJ,FourWeeklyPostponementEJ,MonthlyPostponementEJ,WholeMonthPostponementOnEJ,PostponeAllEJs,ProRataAgreement,PayPeriodPRPType";
        /// <summary>
        /// Employee header names. Some entries contain spaces or a percent sign, such as User
        /// Defined Flag 1 and Holiday as % of GP. Splitting on commas keeps them whole, while
        /// splitting on spaces would break them apart.
        /// </summary>
        public const string strEmployee = "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2,Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate,CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate,StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,PayrollID,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName,LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,User Defined Flag 1,User Defined Flag 2,User Defined Flag 3,User Defined Flag 4,User Defined Flag 5,NewTaxCode,NewTaxCodeTaxBasis,NewTaxCodeEffectiveDate,SLoanStopDate,EmailPassword,ClientNumber,SLoan,Subcontractor,BusinessType,SubConUTR,VerificationNo,TradingName,CoRegNo,PartnershipUTR,PartnershipName,P46Option,strPassportNo, strForeignCountry ,blnIrregularPayment,strNormalHoursWorked,Holiday Credits,Holiday as % of GP,TaxDistrict, DateLeft, TaxCode, PrevEmpCumulativeTaxBasis, PrevEmpSloan, TaxRef,Weekly,NoPayUntilApril,LastPayPeriod,AEGroup,PaymentSource,OptInEnrolment,JobholderOptOut,ContractualEnrolment,OptoutRef,WorkerPostponeDate,EJPostponementDate,ExludedFromAE,AECategory,ActiveAEPension,AlreadyInQualifyingScheme,DateEmpLastOptedOut,StudentLoanPlanType,NoPostponement,EnrolmentDateBF,PostponementDateBF,LastOptOutDateBF,PensionEndDateBF,ApplyDirectorNIRules,TaxableBenefitsYTD,PayrollIDUnknown";
        /// <summary>
        /// Twenty-one names, led by StaffNo, which is also the first column of the employee list
        /// above.
        /// </summary>
        public const string strEmployeeBF = "StaffNo,TaxWM,GP,TaxGrs,Tax,NetPay,Round,SSP,SMP,SMPReclaim,SAP,SAPReclaim,OSPP,OSPPReclaim,Sloan,WFTC,HolidayCreditsAccrued,HolidayCreditsTaken,HolidayCreditsGPPerc,SharedPL,SharedPLReclaim";
        /// <summary>
        /// Fifteen names, again led by StaffNo, so each of the three employee lists shares the same
        /// first column.
        /// </summary>
        public const string strEmployeeBFNI = "StaffNo,NICode,NIGross,NIEe,NIEr,NITotal,NIEeRebate,NIErRebate,NIEarnings,UpToLELEarnings,AboveUEL,NICodeOrder,LELtoPriTEarnings,PriTToSecTEarnings,SecTToUELEarnings ";
        
    }
}
