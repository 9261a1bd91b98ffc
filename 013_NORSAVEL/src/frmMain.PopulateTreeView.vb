' Rebuilds the main form's tvwCompany tree from employee rows returned by
' gobjVELRERIX.TorteTecSelectEmployeesForCompany, either as one flat list under a root node or
' grouped under up to three nested levels of division, department or location nodes. Global
' company, user and variant settings decide the root text, the sort order, whether leavers are
' included and, in QPayMode, which levels are grouped. Each grouping query feeds one level of
' nodes, and the innermost query's rows go to PopulateTreeViewWithEmployees under the deepest node
' built. Afterwards the current employee's node, the first employee node or the root is selected
' and handed to tvwCompany_NodeClick, and PopulateRecordsRemaining runs.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' vstrCompanyName is used only as the root node's text in QPayMode; every other input comes
   ''' from gobjGlobalData.
   ''' </summary>
   Public Sub PopulateTreeView(ByVal vstrCompanyName As String)
      Dim lngRecCount As Integer = 0
      Dim blnRetCode As Boolean
      ' eefcReturnedCollection first holds every employee, then the level-1 group rows;
      ' eefcReturnedLevel1Collection holds level-2 group rows or employee lists;
      ' eefcReturnedLevel2Collection holds level-3 group rows.
      Dim eefcReturnedCollection As New VELRERIX.clsEmployeesForCompanys
      Dim eefcReturnedLevel1Collection As New VELRERIX.clsEmployeesForCompanys
      Dim eefcReturnedLevel2Collection As New VELRERIX.clsEmployeesForCompanys
      Dim eefcReturnedLevel3Collection As VELRERIX.clsEmployeesForCompanys
      Dim objEmployeesForCompany As VELRERIX.clsEmployeesForCompany
      Dim objL1EmployeesForCompany As VELRERIX.clsEmployeesForCompany
      Dim objL2EmployeesForCompany As VELRERIX.clsEmployeesForCompany
      Dim strCompanyNode As String = ""
      Dim strFirstNode As String = ""
      Dim strNodeName As String = ""
      Dim strNodeKey As String = ""
      Dim strNodeText As String = ""
      Dim strProcessNodeKey As String = ""
      Dim strProcNodeKey As String = ""
      Dim strFirstProcEmpNode As String = ""
      Dim strFirstProcFyrNode As String = ""
      Dim strL1Key As String = ""
      Dim strL1Name As String = ""
      Dim strL2Key As String = ""
      Dim strL2Name As String = ""
      Dim strL3Key As String = ""
      Dim strL3Name As String = ""
      Dim blnL1Expanded As Boolean
      Dim blnL3Expanded As Boolean
      Dim lngL1Key As Integer
      Dim lngL2Key As Integer
      Dim lngL3Key As Integer
      Dim objCurrentCursor As System.Windows.Forms.Cursor
      Dim objCompanyNode As New System.Windows.Forms.TreeNode
      Dim objL1Node As System.Windows.Forms.TreeNode
      Dim objL2Node As New System.Windows.Forms.TreeNode
      Dim objL3Node As New System.Windows.Forms.TreeNode
      Dim objParentNode As New System.Windows.Forms.TreeNode
      Dim objTreeNode As System.Windows.Forms.TreeNode
      ' Receives the result of searching the whole tree by key, so it can hold zero, one or
      ' several nodes.
      Dim colNodes() As System.Windows.Forms.TreeNode
      Dim blnL2ParentSet As Boolean
		Dim llngImageIndex As Integer

      Dim lenmSortingMethod As VELRERIX.clsQTACBL.TorteTecSortEmployeeField

   Dim lblnCheckSummary As Boolean

   Dim lenmSelectedCountiveDisplayLevel1 As Integer
      Dim lenmSelectedCountiveDisplayLevel2 As Integer
      Dim lenmSelectedCountiveDisplayLevel3 As Integer

      Dim lblnSummariseLevel1 As Boolean
      Dim lblnSummariseLevel2 As Boolean
      Dim lblnSummariseLevel3 As Boolean

      Dim lblnLevel1Requested As Boolean

      ' Errors go to Err_Handler, which resumes after "Out of memory." errors and otherwise
      ' restores the tree and cursor and re-raises to the caller.
      On Error GoTo Err_Handler

      ' The current cursor is saved here so both the normal exit and the error handler can put it
      ' back.
      objCurrentCursor = System.Windows.Forms.Cursor.Current
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      ' With the tree suppressed only the control is hidden; nothing is queried,
      ' PopulateRecordsRemaining is not called, and the cursor is still restored below.
      If gobjGlobalData.CurrentCompany.SuppressTreeView = True Then
         tvwCompany.Visible = False
      Else
         With tvwCompany
            .ShowPlusMinus = True
            .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            .HideSelection = False
            .ImageList = ilsTreeView
            ' Clearing first means the root added below is the only top node, which the later
            ' Nodes.Item(0) lookup relies on.
            .Nodes.Clear()

            ' The variant decides both the root label prefix and the image index; if no case
            ' matches, strCompanyNode stays "" and the image index stays 0. For example Galralia
            ' outside QPayMode gives "Galralia Calculator for " followed by the user name, with
            ' image 7.
            Select Case gobjGlobalData.CurrentVariant.VariantType
               Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                  strCompanyNode = "TALMEVIK"
                  llngImageIndex = 4
               Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                  strCompanyNode = "DD"
                  llngImageIndex = 5
               Case GalneRen.Payroll.Enums.VariantType.Galralia
                  strCompanyNode = "Galralia"
                  llngImageIndex = 7
            End Select

            ' In QPayMode the root shows the trimmed company name instead of the variant label.
            If gobjGlobalData.CurrentUser.QPayMode = True Then
               strFirstNode = vstrCompanyName.Trim
            Else
               strFirstNode = strCompanyNode & " Calculator for " & gobjGlobalData.CurrentUser.UserName
            End If

            ' Painting is suspended while nodes are added; the matching EndUpdate runs after the
            ' node search key is worked out.
            .BeginUpdate()

            ' The root key "Company" is the parent key for a flat list and the last fallback for
            ' selection. objL1Node stays pointing at this root when no level-1 grouping is used.
            objL1Node = .Nodes.Add("Company", strFirstNode, llngImageIndex, llngImageIndex)
            objL1Node.Tag = "Root"

            ' Select Case True takes the first case whose condition is True. The first two cases
            ' need SortByCurrentTaxPeriod off; with it on and SortByStaffName set, the result is
            ' qgSortByPayrollAndThenStaffName. If no case matches, lenmSortingMethod keeps its
            ' default value.
            Select Case True
               Case gobjGlobalData.CurrentCompany.SortByStaffNumber And _
                    gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod = False
                  lenmSortingMethod = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortByStaffNumber
               Case gobjGlobalData.CurrentCompany.SortByStaffName And _
                    gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod = False
                  lenmSortingMethod = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortByStaffName
               Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And _
                    gobjGlobalData.CurrentCompany.SortByStaffNumber
                  lenmSortingMethod = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortByPayrollAndThenStaffNumber
               Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And _
                    gobjGlobalData.CurrentCompany.SortByStaffName
                  lenmSortingMethod = VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortByPayrollAndThenStaffName
            End Select

            ' IncludeLeavers is passed as the sixth argument of every employee query in this
            ' method.
            lblnCheckSummary = gobjGlobalData.CurrentCompany.IncludeLeavers
            ' Only QPayMode can produce grouped levels; the flags and level types passed to
            ' DetermineLevelsForTreeView otherwise keep their default False and 0, so the tree
            ' stays flat.
            If gobjGlobalData.CurrentUser.QPayMode Then
               Call DetermineLevelsForTreeView(lblnSummariseLevel1, lenmSelectedCountiveDisplayLevel1, _
                                               lenmSelectedCountiveDisplayLevel2, lenmSelectedCountiveDisplayLevel3, _
                                               lblnLevel1Requested, lblnSummariseLevel2, lblnSummariseLevel3)
            Else
               lblnSummariseLevel1 = False
            End If

            ' The first query applies no group filters (the -1, "" and 0 arguments) and returns
            ' every employee. Its count is kept in lngRecCount, which is passed to every
            ' PopulateTreeViewWithEmployees call, even after later queries replace the collection.
            If gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                        gobjGlobalData.CurrentUser.QPayMode, eefcReturnedCollection, CInt(gobjGlobalData.CurrentUser.PKUser), _
                        lenmSortingMethod, _
                        lblnCheckSummary, -1, -1, "", 0, -1, 0, -1, 0, -1, 0, 0, 0) Then

               lngRecCount = eefcReturnedCollection.Count
               blnRetCode = True
            End If

            ' With level-1 grouping, the same collection is queried again with the level-1 type in
            ' the grouping position, and each returned row becomes one level-1 node. lngRecCount
            ' keeps the count from the first query.
            If lblnSummariseLevel1 Then
               blnRetCode = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                            gobjGlobalData.CurrentUser.QPayMode, eefcReturnedCollection, gobjGlobalData.CurrentUser.PKUser, _
                            lenmSortingMethod, _
                            lblnCheckSummary, -1, -1, "", 0, -1, 0, -1, 0, -1, _
                            lenmSelectedCountiveDisplayLevel1, 0, 0)
            End If

               ' Level1 Node loop
               ' (1 Level) Load up the first level of nodes (summary level 1 or 2 if summary
               '           level 1 is null
               ' (2 Levels) Load the first level of nodes (summary level 1 or level 2)
               ' (3 Levels) Load the first level of nodes (level1 or level 2)

               blnL1Expanded = False
               ' Index 0 is the root added above, because Nodes was cleared just before it.
               objCompanyNode = tvwCompany.Nodes.Item(0)

               ' Each row is either a level-1 group or, when not grouping, just the trigger for
               ' one flat fill.
               For Each objEmployeesForCompany In eefcReturnedCollection.CollectionObj
                  ' Without level-1 grouping, all employees go under the root using parent key
                  ' "Company". Exit For then ends the loop after that single pass.
                  If lblnSummariseLevel1 Then
                     ' Level1 output node
                     Select Case lenmSelectedCountiveDisplayLevel1
                        ' Each case reads the foreign key matching the chosen level type. For
                        ' department 12 the key becomes "Level1_12" and lngL1Key becomes 12. Any
                        ' other level type leaves the previous row's values in place.
                        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision
                           strL1Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision, objEmployeesForCompany.FKDivision)
                           strL1Key = "Level1_" & CStr(objEmployeesForCompany.FKDivision)
                           lngL1Key = objEmployeesForCompany.FKDivision
                        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment
                           strL1Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment, objEmployeesForCompany.FKDepartment)
                           strL1Key = "Level1_" & CStr(objEmployeesForCompany.FKDepartment)
                           lngL1Key = objEmployeesForCompany.FKDepartment
                        Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation
                           strL1Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation, objEmployeesForCompany.FKLocation)
                           strL1Key = "Level1_" & CStr(objEmployeesForCompany.FKLocation)
                           lngL1Key = objEmployeesForCompany.FKLocation
                     End Select
                     ' Image index 8 is used for every group node at all three levels.
                     objL1Node = objCompanyNode.Nodes.Add(strL1Key, strL1Name, 8, 8)
                       ' The Tag holds six comma-separated values with a trailing comma: level-1
                       ' type and id, level-2 type and id, level-3 type and id. Unused levels are
                       ' written as 0 and -1, for example "<level1 type>,12,0,-1,0,-1,".
                       objL1Node.Tag = CStr(lenmSelectedCountiveDisplayLevel1) & "," & _
                                               CStr(lngL1Key) & "," & _
                                               CStr(0) & "," & CStr(-1) & "," & CStr(0) & "," & CStr(-1) & ","
                       ' Without level-2 grouping, the employees filtered by the level-1 type and
                       ' id go directly under this level-1 node.
                       If lblnSummariseLevel2 = False Then
                        blnRetCode = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                      gobjGlobalData.CurrentUser.QPayMode, _
                                                                      eefcReturnedCollection, _
                                                                      gobjGlobalData.CurrentUser.PKUser, _
                                                                      lenmSortingMethod, _
                                                                      lblnCheckSummary, -1, -1, "", _
                                                                      lenmSelectedCountiveDisplayLevel1, lngL1Key, 0, -1, 0, -1, _
                                                                      0, 0, 0)
                        PopulateTreeViewWithEmployees(tvwCompany, eefcReturnedCollection, strL1Key, objL1Node, lngRecCount)
                     End If
                  Else
                     PopulateTreeViewWithEmployees(tvwCompany, eefcReturnedCollection, "Company", objL1Node, lngRecCount)
                     Exit For
                  End If

                  'Level2 Node loop (Summary display and level2 display)
                  blnL2ParentSet = False
                  ' With level-2 grouping, this query filters on the level-1 group and groups by
                  ' the level-2 type.
                  If lblnSummariseLevel2 Then
                     blnRetCode = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                      gobjGlobalData.CurrentUser.QPayMode, _
                                                                      eefcReturnedLevel1Collection, _
                                                                      gobjGlobalData.CurrentUser.PKUser, _
                                                                      lenmSortingMethod, _
                                                                      lblnCheckSummary, -1, -1, "", _
                                                                      lenmSelectedCountiveDisplayLevel1, lngL1Key, 0, -1, 0, -1, _
                                                                      lenmSelectedCountiveDisplayLevel2, 0, 0)

                     For Each objL1EmployeesForCompany In eefcReturnedLevel1Collection.CollectionObj
                        ' Level2 output node
                        Select Case lenmSelectedCountiveDisplayLevel2
                           Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision
                              strL2Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision, objL1EmployeesForCompany.FKDivision)
                              ' The parent id is part of the key, so the same department id under
                              ' different level-1 groups gives distinct keys such as "Level2_12_3"
                              ' and "Level2_15_3".
                              strL2Key = "Level2_" & CStr(lngL1Key) & "_" & _
                                 CStr(objL1EmployeesForCompany.FKDivision)
                              lngL2Key = objL1EmployeesForCompany.FKDivision
                           Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment
                              strL2Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment, objL1EmployeesForCompany.FKDepartment)
                              strL2Key = "Level2_" & CStr(lngL1Key) & "_" & _
                                 CStr(objL1EmployeesForCompany.FKDepartment)
                              lngL2Key = objL1EmployeesForCompany.FKDepartment
                           Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation
                              strL2Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation, objL1EmployeesForCompany.FKLocation)
                              strL2Key = "Level2_" & CStr(lngL1Key) & "_" & _
                                 CStr(objL1EmployeesForCompany.FKLocation)
                              lngL2Key = objL1EmployeesForCompany.FKLocation
                        End Select

                        ' objL1Node is overwritten by every level-2 node added, so the level-1
                        ' node is captured once per level-1 row. Without this, each level-2 node
                        ' would nest under the previous one.
                        If blnL2ParentSet = False Then
                           objL2Node = objL1Node
                           blnL2ParentSet = True
                        End If

                        objL1Node = objL2Node.Nodes.Add(strL2Key, strL2Name, _
                            8, 8)
                        ' This Tag fills the level-1 and level-2 pairs and leaves level 3 as 0,-1.
                        objL1Node.Tag = CStr(lenmSelectedCountiveDisplayLevel1) & "," & _
                                       CStr(lngL1Key) & "," & _
                                       CStr(lenmSelectedCountiveDisplayLevel2) & "," & CStr(lngL2Key) & "," & CStr(0) & "," & CStr(-1) & ","


                    ' Without level-3 grouping, the employees filtered by both the level-1 and
                    ' level-2 ids go under this level-2 node.
                    If lblnSummariseLevel3 = False Then
                        blnRetCode = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                      gobjGlobalData.CurrentUser.QPayMode, _
                                                                      eefcReturnedLevel1Collection, _
                                                                      gobjGlobalData.CurrentUser.PKUser, _
                                                                      lenmSortingMethod, _
                                                                      lblnCheckSummary, -1, -1, "", _
                                                                      lenmSelectedCountiveDisplayLevel1, lngL1Key, lenmSelectedCountiveDisplayLevel2, lngL2Key, 0, -1, _
                                                                      0, 0, 0)            'Employee Summary
                            PopulateTreeViewWithEmployees(tvwCompany, eefcReturnedLevel1Collection, strL2Key, objL1Node, lngRecCount)
                        Else
                            ' Level 3 Node loop
                            blnL3Expanded = False
                            ' blnL3Expanded is reset for each level-2 node, so the level-3 parent
                            ' capture below happens afresh under each level-2 node. This query
                            ' groups that level-2 node's employees by the level-3 type.
                            blnRetCode = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                         gobjGlobalData.CurrentUser.QPayMode, _
                                                                         eefcReturnedLevel2Collection, _
                                                                         gobjGlobalData.CurrentUser.PKUser, _
                                                                         lenmSortingMethod, _
                                                                         lblnCheckSummary, -1, -1, "", _
                                                                         lenmSelectedCountiveDisplayLevel1, lngL1Key, lenmSelectedCountiveDisplayLevel2, lngL2Key, 0, -1, _
                                                                         lenmSelectedCountiveDisplayLevel3, 0, 0)
                            For Each objL2EmployeesForCompany In eefcReturnedLevel2Collection.CollectionObj
                                ' Level3 output node
                                Select Case lenmSelectedCountiveDisplayLevel3
                                    Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision
                                        strL3Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision, objL2EmployeesForCompany.FKDivision)
                                        ' The key chains all three ids, for example
                                        ' "Level3_12_3_7", so it stays unique across different
                                        ' parents.
                                        strL3Key = "Level3_" & CStr(lngL1Key) & "_" & CStr(lngL2Key) & "_" & CStr(objL2EmployeesForCompany.FKDivision)
                                        lngL3Key = objL2EmployeesForCompany.FKDivision
                                    Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment
                                        strL3Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment, objL2EmployeesForCompany.FKDepartment)
                                        strL3Key = "Level3_" & CStr(lngL1Key) & "_" & CStr(lngL2Key) & "_" & CStr(objL2EmployeesForCompany.FKDepartment)
                                        lngL3Key = objL2EmployeesForCompany.FKDepartment
                                    Case modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation
                                        strL3Name = ReturnLevelDescription(modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation, objL2EmployeesForCompany.FKLocation)
                                        strL3Key = "Level3_" & CStr(lngL1Key) & "_" & CStr(lngL2Key) & "_" & CStr(objL2EmployeesForCompany.FKLocation)
                                        lngL3Key = objL2EmployeesForCompany.FKLocation
                                End Select

                                ' This captures the current level-2 node once, for the same reason
                                ' as blnL2ParentSet, because objL1Node is reassigned on each
                                ' level-3 node.
                                If blnL3Expanded = False Then
                                    objL3Node = objL1Node
                                    blnL3Expanded = True
                                End If
                                objL1Node = objL3Node.Nodes.Add(strL3Key, strL3Name, 8, 8)
                                objL1Node.Tag = CStr(lenmSelectedCountiveDisplayLevel1) & "," & _
                                                CStr(lngL1Key) & "," & _
                                                CStr(lenmSelectedCountiveDisplayLevel2) & "," & CStr(lngL2Key) & "," & _
                                                CStr(lenmSelectedCountiveDisplayLevel3) & "," & CStr(lngL3Key) & ","
                                ' The employees are filtered by all three type and id pairs and
                                ' placed under the level-3 node just added.
                                blnRetCode = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, _
                                                                        gobjGlobalData.CurrentUser.QPayMode, _
                                                                        eefcReturnedLevel1Collection, _
                                                                        gobjGlobalData.CurrentUser.PKUser, _
                                                                        lenmSortingMethod, _
                                                                        lblnCheckSummary, -1, -1, "", _
                                                                        lenmSelectedCountiveDisplayLevel1, lngL1Key, lenmSelectedCountiveDisplayLevel2, lngL2Key, lenmSelectedCountiveDisplayLevel3, lngL3Key, _
                                                                        0, 0, 0)
                                PopulateTreeViewWithEmployees(tvwCompany, eefcReturnedLevel1Collection, strL3Key, objL1Node, lngRecCount)

                            Next objL2EmployeesForCompany
                            End If
                        Next objL1EmployeesForCompany
                End If
            Next objEmployeesForCompany

            ' After a deletion, ReturnNodeforEmp works out the key to select from the stored Where
            ' level fields and values. The flag is cleared so this path applies to one rebuild
            ' only.
            If gobjGlobalData.DeletedEmp Then
                Call ReturnNodeforEmp(strProcessNodeKey, gobjGlobalData.WhereLevel1Field, gobjGlobalData.WhereLevel1Value, gobjGlobalData.WhereLevel2Field, gobjGlobalData.WhereLevel2Value, gobjGlobalData.WhereLevel3Field, gobjGlobalData.WhereLevel3Value, lenmSortingMethod, lblnCheckSummary)
                gobjGlobalData.DeletedEmp = False
                'If the record was deleted then strProcessNodeKey may return "", even though an employee has been selected. (i.e. Without this
                ' code, this situation, the company node is never selected)
                If strProcessNodeKey = "" Then
                    strProcessNodeKey = "Emp" & gobjGlobalData.CurrentEmployee.PKEmployee
                End If
            Else
                ' Otherwise the search key is "Emp" followed by the current employee's primary
                ' key, for example "Emp42" for PKEmployee 42.
                strProcessNodeKey = "Emp" & gobjGlobalData.CurrentEmployee.PKEmployee
            End If

            .EndUpdate()

            ' Find with True searches every level of the tree, so grouped employee nodes are found
            ' as well.
            colNodes = .Nodes.Find(strProcessNodeKey, True)
            ' If nothing matches, the first key from GetFirstEmployeeNodeKey is used, or "Company"
            ' when that returns "". The root always exists, so the second Find has a node to
            ' return.
            If colNodes.Length = 0 Then
                strProcNodeKey = GetFirstEmployeeNodeKey(tvwCompany)
                If strProcNodeKey = "" Then
                    strProcessNodeKey = "Company"
                Else
                    strProcessNodeKey = strProcNodeKey
                End If
                colNodes = .Nodes.Find(strProcessNodeKey, True)
            End If
            ' If several nodes share the key, each is selected in turn and the last one found
            ' remains selected.
            For Each objTreeNode In colNodes
                .Focus()
                .SelectedNode = objTreeNode
            Next objTreeNode
            ' Ensure that the employee details is selected

            objL1Node = .SelectedNode
            ' The click handler is called directly with the selected node and False, so the same
            ' processing as a click runs after the rebuild.
            Call tvwCompany_NodeClick(objL1Node, False)
            .EndUpdate()

        End With
        ' Runs only when the tree was built, not when it is suppressed.
        PopulateRecordsRemaining()
    End If

    ' Dropping the references lets the collections and row objects be released once the method
    ' returns.
    eefcReturnedCollection = Nothing
    eefcReturnedLevel1Collection = Nothing
    eefcReturnedLevel2Collection = Nothing
    eefcReturnedLevel3Collection = Nothing
    objEmployeesForCompany = Nothing
    objL1EmployeesForCompany = Nothing
    objL2EmployeesForCompany = Nothing
    ' The cursor saved at entry is restored on both the suppressed and the built paths.
    System.Windows.Forms.Cursor.Current = objCurrentCursor

    Exit Sub

Err_Handler:

    ' An out-of-memory error continues at the statement after the failing one, so the rebuild goes
    ' on without whatever that statement would have done.
    If Err.Description = "Out of memory." Then
        Resume Next
    End If

    ' Calling EndUpdate here keeps the tree from staying unpainted when the error happened between
    ' BeginUpdate and EndUpdate.
    tvwCompany.EndUpdate()
    System.Windows.Forms.Cursor.Current = objCurrentCursor
    With Err
        ' Errors raised with the project name as source are relabelled with this method's name.
        ' The number and description are then re-raised unchanged to the caller.
        If UCase(.Source) = "NORSAVEL" Then
            .Source = "frmMain.PopulateTreeView"
        End If
        .Raise(Err.Number, .Source, Err.Description)
    End With

    End Sub

End Class
