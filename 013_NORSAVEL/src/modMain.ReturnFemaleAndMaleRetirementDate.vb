' Decides whether a pension date should be flagged for a date of birth, returning True to flag it
' and passing back through rdtmCheckDate the cut-off date it used. When vblnFemale is True and
' when it is False the code takes separate paths. On each path, a date of birth below a lower
' bound or above an upper bound uses a fixed rule, and one in between is matched against a
' hard-coded table of one-month birth bands, each with its own cut-off. Some paths return without
' writing rdtmCheckDate, so a caller can read it only where the path is known to set it. Runtime
' errors are re-raised to the caller instead of becoming a False result.
Option Strict Off
Option Explicit On

Partial Module modMain

    ''' <summary>
    ''' The Boolean result starts as False, so any path that never assigns it returns False.
    ''' rdtmCheckDate is output only: it is written on the fixed-age paths, except the middle male
    ''' one, and on a matched table row. Dates are compared with their time part, so inputs are
    ''' expected to be whole days. For example, 05/05/1950 at noon is above the upper bound of its
    ''' band and below the lower bound of the next, so it matches no row.
    ''' </summary>
    Public Function ReturnFemaleAndMaleRetirementDate(ByVal vdtmDOB As Date, ByVal vdtmPensionDate As Date, _
         ByRef rdtmCheckDate As Date, ByVal vblnFemale As Boolean) As Boolean
        ' Any error below, including a date literal that CDate cannot parse under the current
        ' culture, jumps to ErrHandler. ErrHandler re-raises it, so no value is returned.
        On Error GoTo ErrHandler
        If vblnFemale Then
            ' A female date of birth before the first table band takes this exit. rdtmCheckDate is
            ' not written here, so it keeps whatever the caller passed in.
            If vdtmDOB < CDate("06/04/1950") Then
                'All dates to be flagged
                ReturnFemaleAndMaleRetirementDate = True
                Exit Function
            ElseIf vdtmDOB > CDate("05/10/1954") Then
                ' A female date of birth after the last band gets a cut-off of DOB plus 66 years.
                ' DateAdd moves a 29 February birthday to 28 February, so 29/02/1956 gives
                ' 28/02/2022.
                rdtmCheckDate = DateAdd(DateInterval.Year, 66, vdtmDOB)
                ' Only a strictly later pension date is flagged. When this test fails, nothing
                ' assigns the result, so the function ends with its default False while
                ' rdtmCheckDate still holds the computed date.
                If vdtmPensionDate > rdtmCheckDate Then
                    'Flag date
                    ReturnFemaleAndMaleRetirementDate = True
                    Exit Function
                End If
            Else
                ' The result is preset to True so a matched row only has to set the cut-off. Case
                ' Else turns it back to False.
                ReturnFemaleAndMaleRetirementDate = True
                ' Select Case True runs the first Case whose expression is True. Each row tests
                ' the birth band and the pension cut-off together. A date of birth inside a band
                ' with a pension date before that band's cut-off therefore matches no row, lands
                ' in Case Else and leaves rdtmCheckDate unchanged. The bands do not overlap, so
                ' row order does not change the result.
                Select Case True
                    ' Read day-first, each band runs from the 6th of one month to the 5th of the
                    ' next. The table only lines up this way when CDate parses the literals as
                    ' day/month.
                    Case vdtmDOB >= CDate("06/04/1950") And vdtmDOB <= CDate("05/05/1950") And vdtmPensionDate >= CDate("06/05/2010")
                        rdtmCheckDate = CDate("06/05/2010")
                    Case vdtmDOB >= CDate("06/05/1950") And vdtmDOB <= CDate("05/06/1950") And vdtmPensionDate >= CDate("06/07/2010")
                        rdtmCheckDate = CDate("06/07/2010")
                    Case vdtmDOB >= CDate("06/06/1950") And vdtmDOB <= CDate("05/07/1950") And vdtmPensionDate >= CDate("06/09/2010")
                        rdtmCheckDate = CDate("06/09/2010")
                    Case vdtmDOB >= CDate("06/07/1950") And vdtmDOB <= CDate("05/08/1950") And vdtmPensionDate >= CDate("06/11/2010")
                        rdtmCheckDate = CDate("06/11/2010")
                    Case vdtmDOB >= CDate("06/08/1950") And vdtmDOB <= CDate("05/09/1950") And vdtmPensionDate >= CDate("06/01/2011")
                        rdtmCheckDate = CDate("06/01/2011")
                    Case vdtmDOB >= CDate("06/09/1950") And vdtmDOB <= CDate("05/10/1950") And vdtmPensionDate >= CDate("06/03/2011")
                        rdtmCheckDate = CDate("06/03/2011")
                    Case vdtmDOB >= CDate("06/10/1950") And vdtmDOB <= CDate("05/11/1950") And vdtmPensionDate >= CDate("06/05/2011")
                        rdtmCheckDate = CDate("06/05/2011")
                    Case vdtmDOB >= CDate("06/11/1950") And vdtmDOB <= CDate("05/12/1950") And vdtmPensionDate >= CDate("06/07/2011")
                        rdtmCheckDate = CDate("06/07/2011")
                    Case vdtmDOB >= CDate("06/12/1950") And vdtmDOB <= CDate("05/01/1951") And vdtmPensionDate >= CDate("06/09/2011")
                        rdtmCheckDate = CDate("06/09/2011")
                    Case vdtmDOB >= CDate("06/01/1951") And vdtmDOB <= CDate("05/02/1951") And vdtmPensionDate >= CDate("06/11/2011")
                        rdtmCheckDate = CDate("06/11/2011")
                    Case vdtmDOB >= CDate("06/02/1951") And vdtmDOB <= CDate("05/03/1951") And vdtmPensionDate >= CDate("06/01/2012")
                        rdtmCheckDate = CDate("06/01/2012")
                    Case vdtmDOB >= CDate("06/03/1951") And vdtmDOB <= CDate("05/04/1951") And vdtmPensionDate >= CDate("06/03/2012")
                        rdtmCheckDate = CDate("06/03/2012")
                    Case vdtmDOB >= CDate("06/04/1951") And vdtmDOB <= CDate("05/05/1951") And vdtmPensionDate >= CDate("06/05/2012")
                        rdtmCheckDate = CDate("06/05/2012")
                    ' Worked example: a date of birth of 10/05/1951 falls in this band, with
                    ' cut-off 06/07/2012. A pension date of 01/08/2012 returns True with
                    ' rdtmCheckDate set to 06/07/2012. A pension date of 01/07/2012 fails this
                    ' row, matches no other, and returns False.
                    Case vdtmDOB >= CDate("06/05/1951") And vdtmDOB <= CDate("05/06/1951") And vdtmPensionDate >= CDate("06/07/2012")
                        rdtmCheckDate = CDate("06/07/2012")
                    Case vdtmDOB >= CDate("06/06/1951") And vdtmDOB <= CDate("05/07/1951") And vdtmPensionDate >= CDate("06/09/2012")
                        rdtmCheckDate = CDate("06/09/2012")
                    Case vdtmDOB >= CDate("06/07/1951") And vdtmDOB <= CDate("05/08/1951") And vdtmPensionDate >= CDate("06/11/2012")
                        rdtmCheckDate = CDate("06/11/2012")
                    Case vdtmDOB >= CDate("06/08/1951") And vdtmDOB <= CDate("05/09/1951") And vdtmPensionDate >= CDate("06/01/2013")
                        rdtmCheckDate = CDate("06/01/2013")
                    Case vdtmDOB >= CDate("06/09/1951") And vdtmDOB <= CDate("05/10/1951") And vdtmPensionDate >= CDate("06/03/2013")
                        rdtmCheckDate = CDate("06/03/2013")
                    Case vdtmDOB >= CDate("06/10/1951") And vdtmDOB <= CDate("05/11/1951") And vdtmPensionDate >= CDate("06/05/2013")
                        rdtmCheckDate = CDate("06/05/2013")
                    Case vdtmDOB >= CDate("06/11/1951") And vdtmDOB <= CDate("05/12/1951") And vdtmPensionDate >= CDate("06/07/2013")
                        rdtmCheckDate = CDate("06/07/2013")
                    Case vdtmDOB >= CDate("06/12/1951") And vdtmDOB <= CDate("05/01/1952") And vdtmPensionDate >= CDate("06/09/2013")
                        rdtmCheckDate = CDate("06/09/2013")
                    Case vdtmDOB >= CDate("06/01/1952") And vdtmDOB <= CDate("05/02/1952") And vdtmPensionDate >= CDate("06/11/2013")
                        rdtmCheckDate = CDate("06/11/2013")
                    Case vdtmDOB >= CDate("06/02/1952") And vdtmDOB <= CDate("05/03/1952") And vdtmPensionDate >= CDate("06/01/2014")
                        rdtmCheckDate = CDate("06/01/2014")
                    Case vdtmDOB >= CDate("06/03/1952") And vdtmDOB <= CDate("05/04/1952") And vdtmPensionDate >= CDate("06/03/2014")
                        rdtmCheckDate = CDate("06/03/2014")
                    Case vdtmDOB >= CDate("06/04/1952") And vdtmDOB <= CDate("05/05/1952") And vdtmPensionDate >= CDate("06/05/2014")
                        rdtmCheckDate = CDate("06/05/2014")
                    Case vdtmDOB >= CDate("06/05/1952") And vdtmDOB <= CDate("05/06/1952") And vdtmPensionDate >= CDate("06/07/2014")
                        rdtmCheckDate = CDate("06/07/2014")
                    Case vdtmDOB >= CDate("06/06/1952") And vdtmDOB <= CDate("05/07/1952") And vdtmPensionDate >= CDate("06/09/2014")
                        rdtmCheckDate = CDate("06/09/2014")
                    Case vdtmDOB >= CDate("06/07/1952") And vdtmDOB <= CDate("05/08/1952") And vdtmPensionDate >= CDate("06/11/2014")
                        rdtmCheckDate = CDate("06/11/2014")
                    Case vdtmDOB >= CDate("06/08/1952") And vdtmDOB <= CDate("05/09/1952") And vdtmPensionDate >= CDate("06/01/2015")
                        rdtmCheckDate = CDate("06/01/2015")
                    Case vdtmDOB >= CDate("06/09/1952") And vdtmDOB <= CDate("05/10/1952") And vdtmPensionDate >= CDate("06/03/2015")
                        rdtmCheckDate = CDate("06/03/2015")
                    Case vdtmDOB >= CDate("06/10/1952") And vdtmDOB <= CDate("05/11/1952") And vdtmPensionDate >= CDate("06/05/2015")
                        rdtmCheckDate = CDate("06/05/2015")
                    Case vdtmDOB >= CDate("06/11/1952") And vdtmDOB <= CDate("05/12/1952") And vdtmPensionDate >= CDate("06/07/2015")
                        rdtmCheckDate = CDate("06/07/2015")
                    Case vdtmDOB >= CDate("06/12/1952") And vdtmDOB <= CDate("05/01/1953") And vdtmPensionDate >= CDate("06/09/2015")
                        rdtmCheckDate = CDate("06/09/2015")
                    Case vdtmDOB >= CDate("06/01/1953") And vdtmDOB <= CDate("05/02/1953") And vdtmPensionDate >= CDate("06/11/2015")
                        rdtmCheckDate = CDate("06/11/2015")
                    Case vdtmDOB >= CDate("06/02/1953") And vdtmDOB <= CDate("05/03/1953") And vdtmPensionDate >= CDate("06/01/2016")
                        rdtmCheckDate = CDate("06/01/2016")
                    Case vdtmDOB >= CDate("06/03/1953") And vdtmDOB <= CDate("05/04/1953") And vdtmPensionDate >= CDate("06/03/2016")
                        rdtmCheckDate = CDate("06/03/2016")
                    ' From this row the cut-offs step four months apart (06/07/2016, 06/11/2016,
                    ' 06/03/2017) while the birth bands still step one month. The two-month step
                    ' resumes at the 06/12/1953 row.
                    Case vdtmDOB >= CDate("06/04/1953") And vdtmDOB <= CDate("05/05/1953") And vdtmPensionDate >= CDate("06/07/2016")
                        rdtmCheckDate = CDate("06/07/2016")
                    Case vdtmDOB >= CDate("06/05/1953") And vdtmDOB <= CDate("05/06/1953") And vdtmPensionDate >= CDate("06/11/2016")
                        rdtmCheckDate = CDate("06/11/2016")
                    Case vdtmDOB >= CDate("06/06/1953") And vdtmDOB <= CDate("05/07/1953") And vdtmPensionDate >= CDate("06/03/2017")
                        rdtmCheckDate = CDate("06/03/2017")
                    Case vdtmDOB >= CDate("06/07/1953") And vdtmDOB <= CDate("05/08/1953") And vdtmPensionDate >= CDate("06/07/2017")
                        rdtmCheckDate = CDate("06/07/2017")
                    Case vdtmDOB >= CDate("06/08/1953") And vdtmDOB <= CDate("05/09/1953") And vdtmPensionDate >= CDate("06/11/2017")
                        rdtmCheckDate = CDate("06/11/2017")
                    Case vdtmDOB >= CDate("06/09/1953") And vdtmDOB <= CDate("05/10/1953") And vdtmPensionDate >= CDate("06/03/2018")
                        rdtmCheckDate = CDate("06/03/2018")
                    Case vdtmDOB >= CDate("06/10/1953") And vdtmDOB <= CDate("05/11/1953") And vdtmPensionDate >= CDate("06/07/2018")
                        rdtmCheckDate = CDate("06/07/2018")
                    Case vdtmDOB >= CDate("06/11/1953") And vdtmDOB <= CDate("05/12/1953") And vdtmPensionDate >= CDate("06/11/2018")
                        rdtmCheckDate = CDate("06/11/2018")
                    Case vdtmDOB >= CDate("06/12/1953") And vdtmDOB <= CDate("05/01/1954") And vdtmPensionDate >= CDate("06/03/2019")
                        rdtmCheckDate = CDate("06/03/2019")
                    Case vdtmDOB >= CDate("06/01/1954") And vdtmDOB <= CDate("05/02/1954") And vdtmPensionDate >= CDate("06/05/2019")
                        rdtmCheckDate = CDate("06/05/2019")
                    Case vdtmDOB >= CDate("06/02/1954") And vdtmDOB <= CDate("05/03/1954") And vdtmPensionDate >= CDate("06/07/2019")
                        rdtmCheckDate = CDate("06/07/2019")
                    Case vdtmDOB >= CDate("06/03/1954") And vdtmDOB <= CDate("05/04/1954") And vdtmPensionDate >= CDate("06/09/2019")
                        rdtmCheckDate = CDate("06/09/2019")
                    Case vdtmDOB >= CDate("06/04/1954") And vdtmDOB <= CDate("05/05/1954") And vdtmPensionDate >= CDate("06/11/2019")
                        rdtmCheckDate = CDate("06/11/2019")
                    Case vdtmDOB >= CDate("06/05/1954") And vdtmDOB <= CDate("05/06/1954") And vdtmPensionDate >= CDate("06/01/2020")
                        rdtmCheckDate = CDate("06/01/2020")
                    Case vdtmDOB >= CDate("06/06/1954") And vdtmDOB <= CDate("05/07/1954") And vdtmPensionDate >= CDate("06/03/2020")
                        rdtmCheckDate = CDate("06/03/2020")
                    Case vdtmDOB >= CDate("06/07/1954") And vdtmDOB <= CDate("05/08/1954") And vdtmPensionDate >= CDate("06/05/2020")
                        rdtmCheckDate = CDate("06/05/2020")
                    Case vdtmDOB >= CDate("06/08/1954") And vdtmDOB <= CDate("05/09/1954") And vdtmPensionDate >= CDate("06/07/2020")
                        rdtmCheckDate = CDate("06/07/2020")
                    ' The last female band ends at 05/10/1954, the same date the ElseIf above
                    ' uses. So no female date of birth falls between this table and the 66-year
                    ' rule.
                    Case vdtmDOB >= CDate("06/09/1954") And vdtmDOB <= CDate("05/10/1954") And vdtmPensionDate >= CDate("06/09/2020")
                        rdtmCheckDate = CDate("06/09/2020")
                    Case Else
                        ' Reached for a pension date before the band's cut-off. rdtmCheckDate
                        ' keeps the value the caller passed in.
                        ReturnFemaleAndMaleRetirementDate = False
                End Select
            End If
        Else
            ' This branch starts at True. The two fixed-age paths below set False when the pension
            ' date is on or before the computed date. So on those paths True means the pension date
            ' is after DOB plus 65 or 66 years.
            ReturnFemaleAndMaleRetirementDate = True
            ' A male date of birth before 06/12/1953 gets a cut-off of DOB plus 65 years. The
            ' bound tests on this path compare CDate2Julian results, while the table rows below
            ' compare Date values directly.
            If CDate2Julian(vdtmDOB) < CDate2Julian(CDate("06/12/1953")) Then
                rdtmCheckDate = DateAdd(DateInterval.Year, 65, vdtmDOB)
                ' A pension date equal to the cut-off counts as not flagged. A date of birth of
                ' 01/01/1950 gives 01/01/2015: a pension on 01/01/2015 returns False, while
                ' 02/01/2015 keeps True.
                If vdtmPensionDate <= rdtmCheckDate Then ReturnFemaleAndMaleRetirementDate = False
                Exit Function
            ElseIf CDate2Julian(vdtmDOB) > CDate2Julian(CDate("05/04/1968")) Then
                ' A male date of birth after 05/04/1968 is checked against DOB plus 66 years.
                ' Unlike the middle path further down, this one writes that date to rdtmCheckDate.
                rdtmCheckDate = DateAdd(DateInterval.Year, 66, vdtmDOB)
                If vdtmPensionDate <= rdtmCheckDate Then ReturnFemaleAndMaleRetirementDate = False
                Exit Function
                '28th Dec 2007 for men between 6/12/1953 -5/10/1954
            ElseIf CDate2Julian(vdtmDOB) >= CDate2Julian(CDate("06/12/1953")) And
                    CDate2Julian(vdtmDOB) <= CDate2Julian(CDate("05/10/1954")) Then
                'Flag twice deferred men
                Select Case True
                    ' These bands and cut-offs repeat the female table from 06/12/1953 onward, so
                    ' a change to one table needs the same change in the other. A DOB after
                    ' 05/10/1954 does not reach this table; the final Else applies the 66-year check.
                    Case vdtmDOB >= CDate("06/12/1953") And vdtmDOB <= CDate("05/01/1954") And vdtmPensionDate >= CDate("06/03/2019")
                        ' Read day-first, a date of birth of 20/12/1953 falls in this band. A
                        ' pension on or after 06/03/2019 keeps True with that date as the cut-off.
                        rdtmCheckDate = CDate("06/03/2019")
                    Case vdtmDOB >= CDate("06/01/1954") And vdtmDOB <= CDate("05/02/1954") And vdtmPensionDate >= CDate("06/05/2019")
                        rdtmCheckDate = CDate("06/05/2019")
                    Case vdtmDOB >= CDate("06/02/1954") And vdtmDOB <= CDate("05/03/1954") And vdtmPensionDate >= CDate("06/07/2019")
                        rdtmCheckDate = CDate("06/07/2019")
                    Case vdtmDOB >= CDate("06/03/1954") And vdtmDOB <= CDate("05/04/1954") And vdtmPensionDate >= CDate("06/09/2019")
                        rdtmCheckDate = CDate("06/09/2019")
                    Case vdtmDOB >= CDate("06/04/1954") And vdtmDOB <= CDate("05/05/1954") And vdtmPensionDate >= CDate("06/11/2019")
                        rdtmCheckDate = CDate("06/11/2019")
                    Case vdtmDOB >= CDate("06/05/1954") And vdtmDOB <= CDate("05/06/1954") And vdtmPensionDate >= CDate("06/01/2020")
                        rdtmCheckDate = CDate("06/01/2020")
                    Case vdtmDOB >= CDate("06/06/1954") And vdtmDOB <= CDate("05/07/1954") And vdtmPensionDate >= CDate("06/03/2020")
                        rdtmCheckDate = CDate("06/03/2020")
                    Case vdtmDOB >= CDate("06/07/1954") And vdtmDOB <= CDate("05/08/1954") And vdtmPensionDate >= CDate("06/05/2020")
                        rdtmCheckDate = CDate("06/05/2020")
                    Case vdtmDOB >= CDate("06/08/1954") And vdtmDOB <= CDate("05/09/1954") And vdtmPensionDate >= CDate("06/07/2020")
                        rdtmCheckDate = CDate("06/07/2020")
                    Case vdtmDOB >= CDate("06/09/1954") And vdtmDOB <= CDate("05/10/1954") And vdtmPensionDate >= CDate("06/09/2020")
                        rdtmCheckDate = CDate("06/09/2020")
                    Case Else
                        ' As in the female table, a male in a band whose pension date is before
                        ' its cut-off gets False here, with rdtmCheckDate unchanged.
                        ReturnFemaleAndMaleRetirementDate = False
                End Select
            Else
                'case 3: compare pension date with dob plus 66 years for Males
                If Not (CDate2Julian(vdtmPensionDate) > CDate2Julian(DateAdd(DateInterval.Year, 66, vdtmDOB))) Then
                    ReturnFemaleAndMaleRetirementDate = False
                End If
            End If
        End If
        ' This normal exit stops control from falling into ErrHandler after a result has been set.
        Exit Function
ErrHandler:
        With Err()
            ' UCase makes the match case-insensitive. An error whose Source is NORSAVEL gets this
            ' procedure's name instead, and any other Source passes through as it was.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.ReturnFemaleAndMaleRetirementDate"
            ' Re-raising hands the error on with its original number and description. The caller
            ' sees an exception, never a False result that could be mistaken for an unflagged
            ' date.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
