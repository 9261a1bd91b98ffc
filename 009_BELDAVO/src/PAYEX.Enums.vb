Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class PAYEX
	
	'BANDING PERIODS
    '================
    '" Once per year "
    '" Once per month "
    '" Once per four weeks "
    '" Once per fortnight "
    '" Once per week "
    '" Once per day "
	
	' NI Bands - In older code these are constants, but now available
	' by year and may need to be added to at the start of a new year.

    Public Enum enumNIBandInfoByTaxYear
        ''' <summary>
        ''' Values count up from 1, so 0 matches no band, and adding a member anywhere but the end
        ''' renumbers every member after it.
        ''' </summary>
        Yr_2015_2016_Onwards_Band1_LEL = 1
        Yr_2015_2016_Onwards_Band2_PT
        Yr_2015_2016_Onwards_Band3_ST
        Yr_2015_2016_Onwards_Band4_UAP
        Yr_2015_2016_Onwards_Band5_UEL
        ''' <summary>
        ''' Here ST comes before PT, unlike the block above, so band numbers do not mean the same
        ''' band across the two year ranges.
        ''' </summary>
        Yr_2011_2012_To_2014_2015_Band1_LEL
        Yr_2011_2012_To_2014_2015_Band2_ST
        Yr_2011_2012_To_2014_2015_Band3_PT
        Yr_2011_2012_To_2014_2015_Band4_UAP
        Yr_2011_2012_To_2014_2015_Band5_UEL
    End Enum

    ''' <summary>
    ''' Picks the table that taxrates reads.
    ''' </summary>
    Public Enum qtRateType
        qbasicrate
    End Enum

    Private Enum qgPayFrequencyEnum
        'We control the assignment so that it directly aligns to the Banding Period text in the spreadsheet.
        'This allows us to easily match / order on fields in listviews, etc.
        qgPayFrequencyNone = 0
        qgPayFrequencyMonthly = 1
        qgPayFrequencyWeekly = 2
        qgPayFrequency2Weekly = 3
        qgPayFrequency4Weekly = 4
        qgPayFrequencyQuarterly = 5
        qgPayFrequencyHalfYearly = 6
        qgPayFrequencyAnnually = 7

    End Enum

    Public Enum qgPensionCalculationOperation
        ''' <summary>
        ''' This is 0, so an unset value reads as Unknown.
        ''' </summary>
        qgPensionCalculationOperationUnknown
        qgPensionCalculationOperationReliefAtSource
        qgPensionCalculationOperationNetPayArrangement
        qgPensionCalculationOperationSalaryExchange
    End Enum
    Private Enum qgenmStudentLoanPlanType
        ''' <summary>
        ''' This is 0, so an unset value reads as plan 1.
        ''' </summary>
        qgenmStudentLoanPlanType1
        qgenmStudentLoanPlanType2
    End Enum
End Class
