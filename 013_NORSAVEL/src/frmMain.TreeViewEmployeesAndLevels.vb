' Builds and reads back the company tree view on the main form. PopulateTreeViewWithEmployees adds
' one node per employee under a given parent node, keyed "Emp" plus the employee's primary key,
' with text, image index and colours taken from pay periods, pay status and payroll status.
' DetermineLevelsForTreeView reads the current company's view-by settings to decide which of
' division, department and location sits at each of up to three grouping levels, and
' GetSelectedDivDepLoc uses that same mapping to turn a level node key into text.
' ExtractLevelsFromTag and GetFirstEmployeeNodeKey read data back out of existing nodes. Every
' function re-raises any error after putting its own name into Err.Source when the source is still
' the project name.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports System.Windows.Forms

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Adds nodes under vnodCurrent in collection order and returns True; any failure is re-raised
    ''' rather than returned as False. vintNumberOfEmployeesInCompany only decides whether employees
    ''' with notes get bold text.
    ''' </summary>
    Public Function PopulateTreeViewWithEmployees(ByRef rtvwCompany As TreeView,
                                                  ByVal rcolEmployeesForCompanys As clsEmployeesForCompanys,
                                                  ByVal vstrRelative As String,
                                                  ByVal vnodCurrent As TreeNode,
                                                  ByVal vintNumberOfEmployeesInCompany As Integer) As Boolean
        Dim lintCurrent As Integer
        Dim lnodNewNode As New TreeNode
        Dim lclsEmployee As clsEmployeesForCompany
        Dim lstrText As String = ""
        Dim lstrCurrentPay As String
        Dim lstrFrequency As String = ""
        Dim lstrStaffNo As String = ""
        Dim lstrFrequencyCode As String = ""
        Dim lobjFont As System.Drawing.Font
        Dim lstrTree As String = ""
        Dim lintSortOrder As Integer
        Dim lintStatus As Integer

        On Error GoTo PopulateTreeViewWithEmployees_ERROR

        With rtvwCompany

            If rcolEmployeesForCompanys.Count > 0 Then
                ' The collection is read by 1-based index, from 1 up to Count.
                For lintCurrent = 1 To rcolEmployeesForCompanys.Count
                    lclsEmployee = rcolEmployeesForCompanys.Item(lintCurrent)
                    With lclsEmployee
                        ' Name text is "Surname, Forenames", or the surname with initials from
                        ' GetInitialsFromName when the company hides forenames; with no forenames
                        ' only the surname is shown.
                        If .Forenames <> "" Then
                            If gobjGlobalData.CurrentCompany.DisplayForenames Then
                                lstrText = .Surname & ", " & .Forenames
                            Else
                                lstrText = .Surname & ", " & GetInitialsFromName(.Forenames)
                            End If
                        Else
                            lstrText = .Surname
                        End If

                        ' When no tax period has been recorded, the start pay period is shown
                        ' instead, e.g. StartPayWM 5 gives "05", and zero or less gives "00".
                        If .LastTaxWM = 0 Or .LastTaxWM = -1 Then
                            'The 'On Hold' payroll status stores -1 in this field,
                            'so catering for this possibility too
                            If .StartPayWM > 0 Then
                                lstrCurrentPay = RightString("00" & .StartPayWM, 2)
                            Else
                                lstrCurrentPay = "00"
                            End If
                        Else
                            ' For frequencies other than the four listed, with pay behind tax, a
                            ' range is shown, e.g. LastPayWM 3 and LastTaxWM 7 give "03 - 07";
                            ' otherwise only the tax period, e.g. 12 gives "12".
                            If .LastPayWM < .LastTaxWM And _
                              .PayFrequencyDescription <> "Monthly" And _
                              .PayFrequencyDescription <> "Quarterly" And _
                              .PayFrequencyDescription <> "Half-Yearly" And _
                              .PayFrequencyDescription <> "Annual" Then

                                lstrCurrentPay = RightString("00" & .LastPayWM, 2) & " - " & RightString("00" & .LastTaxWM, 2)
                            Else
                                lstrCurrentPay = RightString("00" & .LastTaxWM, 2)
                            End If
                        End If

                        If .PayFrequencyDescription <> "" Then
                            ' Matching ignores case. The three weekly frequencies are mapped
                            ' explicitly to W, T and F rather than taking their first character;
                            ' every other description uses its first letter upper-cased, e.g.
                            ' "Monthly" gives "M" and "Half-Yearly" gives "H".
                            Select Case UCase(.PayFrequencyDescription)
                                Case "WEEKLY", "2-WEEKLY", "4-WEEKLY"
                                    Select Case UCase(.PayFrequencyDescription)
                                        Case "WEEKLY"
                                            lstrFrequencyCode = "W"

                                        Case "2-WEEKLY"
                                            lstrFrequencyCode = "T"

                                        Case "4-WEEKLY"
                                            lstrFrequencyCode = "F"
                                    End Select
                                Case Else
                                    lstrFrequencyCode = UCase(LeftString(.PayFrequencyDescription, 1))
                            End Select
                        End If

                        ' TreeViewDisplayOrder 0 puts the staff number after the name, e.g. "(W05)
                        ' Smith, J (123)"; any other value puts it before the name, e.g. "(W05)
                        ' (123) Smith, J".
                        If gobjGlobalData.CurrentCompany.TreeViewDisplayOrder = 0 Then
                            lstrTree = "(" & lstrFrequencyCode & lstrCurrentPay & ") " & lstrText

                            If .StaffNo <> "" Then
                                lstrTree = lstrTree & " (" & .StaffNo & ")"
                            End If
                        Else
                            If .StaffNo = "" Then
                                lstrStaffNo = ""
                            Else
                                lstrStaffNo = "(" & .StaffNo & ")"
                            End If

                            lstrTree = ("(" & lstrFrequencyCode & lstrCurrentPay & ") " & lstrStaffNo) & " " & lstrText
                        End If

                        ' lintStatus becomes the node's image index for both the normal and the
                        ' selected state. FPSSubmitted only matters for LastPayStatus 3 and 0,
                        ' where it chooses between the mint_RTI_ values or 0.
                        Select Case .LastPayStatus
                            Case 1, 5, 6, 7, 8
                                lintStatus = 1

                            Case 2
                                lintStatus = 2

                            Case 3
                                If .FPSSubmitted Then
                                    lintStatus = mint_RTI_ON
                                Else
                                    lintStatus = mint_RTI_OFF
                                End If

                            Case 0
                                If .FPSSubmitted Then
                                    lintStatus = mint_RTI_UNPAID
                                Else
                                    lintStatus = 0
                                End If

                            Case Else
                                lintStatus = 0
                        End Select

                        ' Matching ignores case. The sort order only drives the colours chosen
                        ' after the node is added; Active, with order 0, gets no colour change
                        ' below.
                        Select Case UCase(.PayRollStatus)
                            Case UCase("Active")
                                lintSortOrder = 0

                            Case UCase("On-hold")
                                lintSortOrder = 1

                            Case UCase("Left")
                                lintSortOrder = 2

                            Case UCase("Due to Leave")
                                lintSortOrder = 5

                            Case UCase("Trade Dispute")
                                lintSortOrder = 3

                            Case UCase("Deceased")
                                lintSortOrder = 4
                        End Select
                    End With

                    ' The "Emp" plus PKEmployee key is what the current-employee check below
                    ' compares against and what GetFirstEmployeeNodeKey returns as Name; the Tag
                    ' holds the bare key as a string.
                    lnodNewNode = vnodCurrent.Nodes.Add("Emp" & lclsEmployee.PKEmployee, lstrTree, lintStatus, lintStatus)

                    With lnodNewNode
                        .Tag = CStr(lclsEmployee.PKEmployee)

                        ' A note counts only if it is longer than one character or is a single
                        ' character other than a space. Bold is skipped when the company has 9000
                        ' or more employees, and the font is built from the form's tvwCompany font
                        ' rather than from rtvwCompany.
                        If (Len(lclsEmployee.Notes) > 1) Or (Len(lclsEmployee.Notes) = 1 And lclsEmployee.Notes <> " ") Then
                            If vintNumberOfEmployeesInCompany < 9000 Then
                                'bold if memo exists
                                lobjFont = New System.Drawing.Font(tvwCompany.Font.Name, tvwCompany.Font.Size, System.Drawing.FontStyle.Bold)
                                .NodeFont = lobjFont
                            End If
                        End If

                        ' Sort orders 1 and 3 share one colour pair, 2 and 4 another, and 5 a
                        ' third; order 0 keeps the tree's default colours.
                        Select Case lintSortOrder
                            Case 1, 3
                                .ForeColor = System.Drawing.ColorTranslator.FromOle(16777215)
                                .BackColor = System.Drawing.ColorTranslator.FromOle(255)

                            Case 2, 4
                                .ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                                .BackColor = System.Drawing.ColorTranslator.FromOle(65535)

                            Case 5
                                .ForeColor = System.Drawing.ColorTranslator.FromOle(0)
                                .BackColor = System.Drawing.ColorTranslator.FromOle(8438015)
                        End Select

                        ' For subcontractors the fore colour becomes black when one of the three
                        ' status back colours was set above, and OLE colour 128 otherwise, so this
                        ' step has to run after the status colouring.
                        If lclsEmployee.Subcontractor Then
                            If .BackColor = System.Drawing.ColorTranslator.FromOle(255) Or _
            .BackColor = System.Drawing.ColorTranslator.FromOle(65535) Or _
            .BackColor = System.Drawing.ColorTranslator.FromOle(8438015) Then
                                .ForeColor = System.Drawing.Color.Black
                            Else
                                .ForeColor = System.Drawing.ColorTranslator.FromOle(128)
                            End If

                        End If
                    End With

                    'Highlight the current employee.

                    If Not IsDBNull(gobjGlobalData.CurrentEmployee) Then
                        ' Scrolls and expands the tree as needed so the currently selected
                        ' employee's node is visible.
                        If "Emp" & gobjGlobalData.CurrentEmployee.PKEmployee = lnodNewNode.Name Then
                            lnodNewNode.EnsureVisible()
                        End If
                    End If

                Next
            End If

            ' After the loop lnodNewNode is the last node added, or the unattached TreeNode from
            ' its declaration when the collection is empty.
            If gobjGlobalData.CurrentCompany.AlwaysExpandDisplayTree Then
                'tvwCompany contains lots of child nodes so display only last child node
                lnodNewNode.EnsureVisible()
            Else
                'if current employee ensure that visible
                If Not IsDBNull(gobjGlobalData.CurrentEmployee) Then
                    If "Emp" & gobjGlobalData.CurrentEmployee.PKEmployee = lnodNewNode.Name Then
                        lnodNewNode.EnsureVisible()
                    End If
                End If
            End If
        End With

        PopulateTreeViewWithEmployees = True

        Exit Function

PopulateTreeViewWithEmployees_ERROR:
        With Err
            ' Only an error whose source is still the bare project name gets this method's name,
            ' so a source already set by a called routine is passed up unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PopulateTreeViewWithEmployees"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Sets the ByRef outputs from the current company's ViewByDivision, ViewByDepartment and
    ''' ViewByLocation, each naming the level (1 to 3) where that grouping appears, with 0 meaning
    ''' not shown. When all three are 0 only rblnUseLevels is set, to False, and the level outputs
    ''' keep whatever the caller passed in. Returns True or re-raises.
    ''' </summary>
    Public Function DetermineLevelsForTreeView(ByRef rblnUseLevels As Boolean, _
            ByRef rlngLevel1 As qgDisplayLevelsEnum, ByRef rlngLevel2 As qgDisplayLevelsEnum, ByRef rlngLevel3 As qgDisplayLevelsEnum, _
            ByRef rblnLevel1 As Boolean, ByRef rblnLevel2 As Boolean, ByRef rblnLevel3 As Boolean) As Boolean

        'Purpose    :   Determine what levels are to be displayed in the main tree view.

        On Error GoTo DetermineLevelsForTreeView_ERROR

        Dim lobjCompany As clsCompany

        lobjCompany = gobjGlobalData.CurrentCompany

        With lobjCompany
            If .ViewByDivision = 0 And .ViewByDepartment = 0 And .ViewByLocation = 0 Then
                rblnUseLevels = False
            Else
                rblnUseLevels = True
            End If

            If rblnUseLevels Then
                'Intialise the variables.

                rlngLevel1 = qgDisplayLevelsEnum.qgDisplayLevelNone
                rlngLevel2 = qgDisplayLevelsEnum.qgDisplayLevelNone
                rlngLevel3 = qgDisplayLevelsEnum.qgDisplayLevelNone

                'Determine the grouping for the main tree view.


                Select Case .ViewByDivision
                    Case 1
                        rlngLevel1 = qgDisplayLevelsEnum.qgDisplayLevelDivision

                    Case 2
                        rlngLevel2 = qgDisplayLevelsEnum.qgDisplayLevelDivision

                    Case 3
                        rlngLevel3 = qgDisplayLevelsEnum.qgDisplayLevelDivision
                End Select

                ' Department is applied after division and location after department, so when two
                ' settings share a level the later one wins, e.g. Division 1 and Location 1 give
                ' Level1 Location. Values outside 1 to 3 place nothing.
                Select Case .ViewByDepartment
                    Case 1
                        rlngLevel1 = qgDisplayLevelsEnum.qgDisplayLevelDepartment

                    Case 2
                        rlngLevel2 = qgDisplayLevelsEnum.qgDisplayLevelDepartment

                    Case 3
                        rlngLevel3 = qgDisplayLevelsEnum.qgDisplayLevelDepartment
                End Select

                Select Case .ViewByLocation
                    Case 1
                        rlngLevel1 = qgDisplayLevelsEnum.qgDisplayLevelLocation

                    Case 2
                        rlngLevel2 = qgDisplayLevelsEnum.qgDisplayLevelLocation

                    Case 3
                        rlngLevel3 = qgDisplayLevelsEnum.qgDisplayLevelLocation
                End Select

                ' Example: Division 2, Department 0 and Location 1 give Level1 Location, Level2
                ' Division and Level3 None, so the flags come out True, True and False.
                If rlngLevel1 <> qgDisplayLevelsEnum.qgDisplayLevelNone Then
                    rblnLevel1 = True
                Else
                    rblnLevel1 = False
                End If

                If rlngLevel2 <> qgDisplayLevelsEnum.qgDisplayLevelNone Then
                    rblnLevel2 = True
                Else
                    rblnLevel2 = False
                End If

                If rlngLevel3 <> qgDisplayLevelsEnum.qgDisplayLevelNone Then
                    rblnLevel3 = True
                Else
                    rblnLevel3 = False
                End If
            End If
        End With

        DetermineLevelsForTreeView = True

        Exit Function

DetermineLevelsForTreeView_ERROR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.DetermineLevelsForTreeView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Parses a comma-separated tag of six pieces, field then value for each of three levels, e.g.
    ''' "1,12,2,5,3,8," fills all six outputs. A piece is read only when a comma follows it, so
    ''' "1,12,2,5" sets the level 1 field and value and the level 2 field, leaving the rest as
    ''' passed in. Text is converted implicitly under Option Strict Off, so a non-numeric piece
    ''' raises an error that is re-raised.
    ''' </summary>
    Public Function ExtractLevelsFromTag(ByVal vstrTag As String, _
            ByRef rlngWhereLevel1Field As qgDisplayLevelsEnum, ByRef rlngWhereLevel1Value As Integer, _
            ByRef rlngWhereLevel2Field As qgDisplayLevelsEnum, ByRef rlngWhereLevel2Value As Integer, _
            ByRef rlngWhereLevel3Field As qgDisplayLevelsEnum, ByRef rlngWhereLevel3Value As Integer) As Boolean

        'Purpose    :   Extract the levels from the tag property of the selected node.

        On Error GoTo ExtractLevelsFromTag_ERROR

        Dim lngIndex As Integer
        Dim lintPos As Integer

        ' Each pass removes the text up to and including the first comma, so pass n reads the nth
        ' piece; once no comma remains, the remaining passes change nothing.
        For lngIndex = 1 To 6
            lintPos = InStr(1, vstrTag, ",") 'locate first comma.

            If lintPos > 0 Then
                'valid data is present so retrieve it.

                Select Case lngIndex
                    Case 1
                        rlngWhereLevel1Field = LeftString(vstrTag, lintPos - 1)

                    Case 2
                        rlngWhereLevel1Value = LeftString(vstrTag, lintPos - 1)

                    Case 3
                        rlngWhereLevel2Field = LeftString(vstrTag, lintPos - 1)

                    Case 4
                        rlngWhereLevel2Value = LeftString(vstrTag, lintPos - 1)

                    Case 5
                        rlngWhereLevel3Field = LeftString(vstrTag, lintPos - 1)

                    Case 6
                        rlngWhereLevel3Value = LeftString(vstrTag, lintPos - 1)

                End Select

                vstrTag = Mid(vstrTag, lintPos + 1)
            End If
        Next

        ExtractLevelsFromTag = True

        Exit Function

ExtractLevelsFromTag_ERROR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ExtractLevelsFromTag"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Starts at the first root node and follows FirstNode down until a node with no children,
    ''' returning that node's Name, the first leaf on the leftmost path. An empty tree makes
    ''' Nodes.Item(0) fail, and that error is re-raised.
    ''' </summary>
    Public Function GetFirstEmployeeNodeKey(ByRef rtvwCompany As TreeView) As String

        'Purpose    :     This function returns the key of the first employee
        '               node.

        Dim lstrFirstEmployeeKey As String
        Dim lnodNode As TreeNode
        'FInd the first employee

        On Error GoTo GetFirstEmployeeNodeKey_ERROR

        lstrFirstEmployeeKey = ""

        With rtvwCompany
            'Search for the first employee key in the tree view.
            lnodNode = .Nodes.Item(0)

            'While there are child nodes, branch down

            While lnodNode.GetNodeCount(False) > 0

                lnodNode = lnodNode.FirstNode

            End While

            lstrFirstEmployeeKey = lnodNode.Name

        End With

        GetFirstEmployeeNodeKey = lstrFirstEmployeeKey

        Exit Function

GetFirstEmployeeNodeKey_ERROR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.GetFirstEmployeeNodeKey"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function GetSelectedDivDepLoc(ByVal vstrNodeKey As String) As String

        'Purpose    :   Turn a tree view node key ("Level1_a", "Level2_a_b" or "Level3_a_b_c", as
        '               PopulateTreeView builds them) into "Div12 Dep5 Loc7" text. Each key number is
        '               tagged Div, Dep or Loc by the level the company shows at that position.

        On Error GoTo GetSelectedDivDepLoc_ERROR

        Dim lblnUseLevels As Boolean
        Dim lblnLevel1 As Boolean
        Dim lblnLevel2 As Boolean
        Dim lblnLevel3 As Boolean
        Dim lenmLevel1 As qgDisplayLevelsEnum
        Dim lenmLevel2 As qgDisplayLevelsEnum
        Dim lenmLevel3 As qgDisplayLevelsEnum
        Dim lenmLevel As qgDisplayLevelsEnum
        Dim lstrParts() As String
        Dim lintPart As Integer
        Dim lstrResult As String = ""

        ' The levels are re-read from the current company on each call, so the key is only read
        ' correctly against a tree built with the same view-by settings.
        Call DetermineLevelsForTreeView(lblnUseLevels, lenmLevel1, lenmLevel2, lenmLevel3, lblnLevel1, lblnLevel2, lblnLevel3)

        ' Part 0 is the "LevelN" prefix and is skipped; part 1 uses the level 1 grouping, part 2
        ' level 2, and any later part level 3. Example: with Division at level 1 and Location at
        ' level 2, "Level2_12_7" gives "Div12 Loc7". A key with no underscore, such as an employee
        ' key, gives an empty string, and a part whose level is none adds nothing.
        lstrParts = vstrNodeKey.Split("_"c)
        For lintPart = 1 To UBound(lstrParts)
            Select Case lintPart
                Case 1
                    lenmLevel = lenmLevel1
                Case 2
                    lenmLevel = lenmLevel2
                Case Else
                    lenmLevel = lenmLevel3
            End Select

            Select Case lenmLevel
                Case qgDisplayLevelsEnum.qgDisplayLevelDivision
                    lstrResult = lstrResult & " Div" & lstrParts(lintPart)
                Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
                    lstrResult = lstrResult & " Dep" & lstrParts(lintPart)
                Case qgDisplayLevelsEnum.qgDisplayLevelLocation
                    lstrResult = lstrResult & " Loc" & lstrParts(lintPart)
            End Select
        Next

        ' Trim removes the leading space that each appended tag starts with.
        GetSelectedDivDepLoc = lstrResult.Trim

        Exit Function

GetSelectedDivDepLoc_ERROR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.GetSelectedDivDepLoc"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
