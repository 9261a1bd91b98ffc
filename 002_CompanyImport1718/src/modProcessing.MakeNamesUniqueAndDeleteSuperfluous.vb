' Tidies data after an import: it makes location and user names unique with a numbered " {nn}"
' suffix, totals a pay record, deletes a company's divisions, departments and locations that no
' employee refers to, and gives the user named SVR full rights on a company. The two name
' functions call themselves until a free name is found. They keep the next suffix number in
' module-level counters that return to 0 on success, so the calls for one name must finish before
' work on another name starts. The cleanup path loads the company's employees and gathers each
' distinct foreign key with AddToItemToCollection. It then passes each set to
' DeleteSuperfluousItems. Every routine re-raises any error it meets.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Math

Partial Module modProcessing

    ''' <summary>
    ''' Next location suffix number, kept between recursive calls of MakeLocationNameUnique; 0 means
    ''' no clash is being resolved.
    ''' </summary>
    Private mintLocationDisamb As Integer
    ''' <summary>
    ''' Next user suffix number, kept between recursive calls of MakeUserNameUnique; 0 means no
    ''' clash is being resolved.
    ''' </summary>
    Private mintUserDisamb As Integer

    ''' <summary>
    ''' Returns vstrLocationName unchanged when no LocationName in vcolLocations matches it ignoring
    ''' case; otherwise it adds or bumps a suffix and tries again. Example: "Head Office" clashes,
    ''' so the counter goes from 0 to 1 and then to 2; " {01}" is not in the name, so "Head Office
    ''' {02}" is tested next. If that also clashes, " {02}" is found and replaced, giving "Head
    ''' Office {03}".
    ''' </summary>
    Public Function MakeLocationNameUnique(ByVal vstrLocationName As String, ByVal vcolLocations As VELRERIX.clsLocations) As String

        On Error GoTo ErrLabel

        Dim strLocationNameToTest As String
        Dim objLocation As VELRERIX.clsLocation
        Dim blnOK As Boolean
        Dim intCount As Integer
        Dim strTokentoFind As String
        Dim strToken As String

        strLocationNameToTest = vstrLocationName

        ' Only the test copy is upper-cased, so the comparison ignores case while the returned
        ' name keeps its original casing.
        strLocationNameToTest = UCase(strLocationNameToTest)

        blnOK = True

        ' Stops at the first match; a single clash is enough to force a new suffix.
        For Each objLocation In vcolLocations.CollectionObj

            If UCase(objLocation.LocationName) = strLocationNameToTest Then

                blnOK = False
                Exit For

            End If

        Next objLocation

        If blnOK Then

            MakeLocationNameUnique = vstrLocationName
            ' Resetting here lets the next, unrelated name start its suffixes from the beginning
            ' again.
            mintLocationDisamb = 0

        Else

            ' A zero counter marks the first clash for this name, so the counter starts at 1
            ' before it is bumped below.
            If mintLocationDisamb = 0 Then
                mintLocationDisamb = 1
            End If

            'begin by trying name {01}

            intCount = mintLocationDisamb
            ' This is the suffix appended by the previous round, if any; finding it means the name
            ' is already a generated one.
            strTokentoFind = " {" & VB6.Format(intCount, "00") & "}"

            mintLocationDisamb = mintLocationDisamb + 1
            strToken = " {" & VB6.Format(mintLocationDisamb, "00") & "}"

            'if its already there, just bump it and return
            If InStr(vstrLocationName, strTokentoFind) > 0 Then

                ' Swapping the suffix in place stops suffixes from piling up, as in "Name {02}
                ' {03}".
                vstrLocationName = Replace(vstrLocationName, strTokentoFind, strToken)

            Else 'append it

                ' The base is cut to 35 characters, so with a five-character token such as " {02}"
                ' the result is at most 40 characters.
                If Len(vstrLocationName) <= 35 Then
                    vstrLocationName = vstrLocationName & strToken
                Else
                    vstrLocationName = Left(vstrLocationName, 35) & strToken
                End If

            End If

            ' Recursion ends only when a name matches nothing in vcolLocations, and each level
            ' passes that result back up unchanged.
            MakeLocationNameUnique = MakeLocationNameUnique(vstrLocationName, vcolLocations)

        End If

        objLocation = Nothing

        '-----------------------------------------------------------------
ExitLabel:
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            ' A source equal to the application title means the error came from this program, so
            ' it is labelled with the routine name; the error is then raised again with its number
            ' and description so the caller sees it.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.MakeLocationNameUnique"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works like MakeLocationNameUnique against UserName values in vcolUsers, but it keeps only a
    ''' 10-character base. Example: "ADMINISTRATOR" clashes and becomes "ADMINISTRA {02}". If that
    ''' clashes too, the suffix is bumped to "ADMINISTRA {03}", and so on.
    ''' </summary>
    Public Function MakeUserNameUnique(ByVal vstrUserName As String, ByVal vcolUsers As VELRERIX.clsUsers) As String

        On Error GoTo ErrLabel

        Dim strUserNameToTest As String
        Dim objUser As VELRERIX.clsUser
        Dim blnOK As Boolean
        Dim intCount As Integer
        Dim strTokentoFind As String
        Dim strToken As String

        strUserNameToTest = vstrUserName

        ' Upper-casing only the test copy makes the match ignore case while the caller gets the
        ' name in its original casing.
        strUserNameToTest = UCase(strUserNameToTest)

        blnOK = True

        For Each objUser In vcolUsers.CollectionObj

            If UCase(objUser.UserName) = strUserNameToTest Then

                blnOK = False
                Exit For

            End If

        Next objUser

        If blnOK Then

            MakeUserNameUnique = vstrUserName
            ' Clears the counter so the next clash for a different user starts again from the
            ' beginning.
            mintUserDisamb = 0

        Else

            If mintUserDisamb = 0 Then
                mintUserDisamb = 1
            End If

            'begin by trying name {01}

            intCount = mintUserDisamb
            ' This is the suffix the previous recursive round appended; its presence shows the
            ' name was already generated here.
            strTokentoFind = " {" & VB6.Format(intCount, "00") & "}"

            mintUserDisamb = mintUserDisamb + 1
            strToken = " {" & VB6.Format(mintUserDisamb, "00") & "}"

            'if its already there, just bump it and return
            If InStr(vstrUserName, strTokentoFind) > 0 Then

                vstrUserName = Replace(vstrUserName, strTokentoFind, strToken)

            Else 'append it

                ' A 10-character base plus a token such as " {02}" gives at most 15 characters.
                If Len(vstrUserName) <= 10 Then
                    vstrUserName = vstrUserName & strToken
                Else
                    vstrUserName = Left(vstrUserName, 10) & strToken
                End If

            End If

            ' Recurses until no user in vcolUsers has the same name, ignoring case.
            MakeUserNameUnique = MakeUserNameUnique(vstrUserName, vcolUsers)

        End If

        objUser = Nothing

        '-----------------------------------------------------------------
ExitLabel:
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.MakeUserNameUnique"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Starts from BasicPay and adds one amount for each of the eight pay slots whose PayCode is
    ''' nonzero. Statutory amounts and the brought-forward rounding are added last. PayCode, Pay and
    ''' GUPay must all be indexable from 1 to 8.
    ''' </summary>
    Private Function CalculateGrossPay(ByRef rudtPay As modDeclarations.QPAYPAY) As Double

        On Error GoTo ErrLabel

        Dim intCount As Integer

        'pay

        CalculateGrossPay = CDbl(rudtPay.BasicPay)

        For intCount = 1 To 8

            If rudtPay.PayCode(intCount) <> 0 Then

                ' GUPay is used whenever it is nonzero and differs from Pay; otherwise Pay is
                ' used. Example: Pay 100 with GUPay 120 adds 120, and Pay 100 with GUPay 0 adds
                ' 100.
                If rudtPay.GUPay(intCount) <> rudtPay.Pay(intCount) Then
                    If rudtPay.GUPay(intCount) = 0 Then
                        CalculateGrossPay = CalculateGrossPay + CDbl(rudtPay.Pay(intCount))
                    Else
                        CalculateGrossPay = CalculateGrossPay + CDbl(rudtPay.GUPay(intCount))
                    End If
                Else
                    CalculateGrossPay = CalculateGrossPay + CDbl(rudtPay.Pay(intCount))
                End If

            End If

        Next intCount

        ' Example: BasicPay 500, one slot adding 120, SSP 50, SMP 0 and BFRound 0.25 give 670.25.
        CalculateGrossPay = CalculateGrossPay + CDbl(rudtPay.SSP) + CDbl(rudtPay.SMP) + CDbl(rudtPay.BFRound)

        '-----------------------------------------------------------------
ExitLabel:
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.MakeUserNameUnique"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every employee of the company and gathers the distinct division, department and
    ''' location keys they use. Any of these entities for the company that no employee refers to is
    ''' then deleted. Returns False without deleting anything if the employee query fails, and True
    ''' once all three deletion passes finish without raising.
    ''' </summary>
    Private Function DeleteSuperfluousDeptDivLoc(ByVal vlngPKCompany As Integer) As Boolean

        'this func checks the collections of empYs with ids for dept, div and loc
        'harvests these and deletes the ones we aint using

        Dim blnOK As Boolean
        Dim objDepartmentsWithEmployees As Collection
        Dim objDivisionsWithEmployees As Collection
        Dim objEmployeesForCompanys As New VELRERIX.clsEmployeesForCompanys
        Dim objLocationsWithEmployees As Collection

        Dim objEmployeeForCompany As New VELRERIX.clsEmployeesForCompany

        On Error GoTo ErrLabel

        blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(vlngPKCompany, _
                                            True, _
                                            objEmployeesForCompanys, _
                                            0, _
                                            VELRERIX.clsQTACBL.TorteTecSortEmployeeField.SortEmployeeID, _
                                            True, _
                                            -1, -1, "", _
                                            VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgShowAll, -1, _
                                            VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgShowAll, -1, _
                                            VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgShowAll, -1, _
                                            VELRERIX.clsQTACBL.qgDisplayLevelsEnum.qgShowAll, _
                                            0, VELRERIX.clsQTACBL.enmEmployeeTypeSelection.EmployeeType_All)
        ' The return value is still False at this point, so a failed query tells the caller that
        ' nothing was removed.
        If Not blnOK Then Exit Function

        objDivisionsWithEmployees = New Collection
        objDepartmentsWithEmployees = New Collection
        objLocationsWithEmployees = New Collection

        With objEmployeeForCompany

            ' Each employee adds its three foreign keys to the three sets, and a key repeated
            ' across employees is stored only once.
            For Each objEmployeeForCompany In objEmployeesForCompanys.CollectionObj

                'check for div and throw into object if not already in there
                Call AddToItemToCollection(objDivisionsWithEmployees, objEmployeeForCompany.FKDivision)

                'check for dept and throw into object if not already in there
                Call AddToItemToCollection(objDepartmentsWithEmployees, objEmployeeForCompany.FKDepartment)

                'check for loc and throw into object if not already in there
                Call AddToItemToCollection(objLocationsWithEmployees, objEmployeeForCompany.FKLocation)

            Next objEmployeeForCompany

        End With

        'now we have 3 collections with unique PKs. Lets go get 'em

        Call DeleteSuperfluousItems(objDivisionsWithEmployees, _
                                        vlngPKCompany, _
                                        modEnums.qgDivDeptLoc.qgDivision)

        ' Divisions, then departments, then locations are pruned in turn. No call's result is
        ' checked, so a pass that reports False does not stop the passes after it.
        Call DeleteSuperfluousItems(objDepartmentsWithEmployees, _
                                        vlngPKCompany, _
                                        modEnums.qgDivDeptLoc.qgDepartment)

        Call DeleteSuperfluousItems(objLocationsWithEmployees, _
                                        vlngPKCompany, _
                                        modEnums.qgDivDeptLoc.qgLocation)

        '-----------------------------------------------------------------
        DeleteSuperfluousDeptDivLoc = True
ExitLabel:
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.DeleteSuperfluousDeptDivLoc"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Scans the whole collection and adds the value only when it is not already present, so the
    ''' collection acts as a set. Each call costs time in proportion to the collection size. Returns
    ''' True whenever no error is raised, whether or not the value was added.
    ''' </summary>
    Private Function AddToItemToCollection(ByRef rcolCollectionToAddTo As Collection, _
                            ByVal vlngItemToAdd As Integer) As Boolean
        Dim blnAllowAdd As Boolean
        Dim intCount As Integer

        On Error GoTo ErrLabel

        blnAllowAdd = True

        For intCount = 1 To rcolCollectionToAddTo.Count

            ' The loop does not stop at a match, but any match leaves blnAllowAdd False, so the
            ' outcome is the same.
            If rcolCollectionToAddTo.Item(intCount) = vlngItemToAdd Then

                blnAllowAdd = False

            End If

        Next intCount

        If blnAllowAdd Then

            rcolCollectionToAddTo.Add(vlngItemToAdd)

        End If

        '-----------------------------------------------------------------
ExitLabel:
        AddToItemToCollection = True
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.AddToItemToCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every entity of the kind given by vlngDivDeptLoc for the company and deletes each one
    ''' whose key is not in vcolCollectionofItems. The returned value is whatever the last select or
    ''' delete call reported, so an earlier False can be overwritten. A kind that matches no Case
    ''' returns False.
    ''' </summary>
    Private Function DeleteSuperfluousItems(ByVal vcolCollectionofItems As Collection, _
                                            ByVal vlngPKCompany As Integer, _
                                            ByVal vlngDivDeptLoc As modEnums.qgDivDeptLoc) As Boolean
        'this sub cycles thru all the items of a type fed in in vcollectionofitems (PKs only here)
        'and checks them against the collection of all the ones we could possibly have
        'then checks against ones we're using, then dumps ones we're not
        Dim blnOK As Boolean
        On Error GoTo ErrLabel

        Dim objDepartments As VELRERIX.clsDepartments
        Dim objDivisions As VELRERIX.clsDivisions
        Dim objLocations As VELRERIX.clsLocations
        Dim blnFound As Boolean

        Dim objDepartment As VELRERIX.clsDepartment
        Dim objDivision As VELRERIX.clsDivision
        Dim objLocation As VELRERIX.clsLocation

        Dim lngOuterCount As Integer

        Select Case vlngDivDeptLoc

            Case modEnums.qgDivDeptLoc.qgDepartment

                objDepartments = New VELRERIX.clsDepartments
                blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, _
                                                                        objDepartments)

                For Each objDepartment In objDepartments.CollectionObj

                    blnFound = False

                    ' A linear scan of the in-use keys; it stops as soon as this department's key
                    ' is found.
                    For lngOuterCount = 1 To vcolCollectionofItems.Count

                        If vcolCollectionofItems(lngOuterCount) = _
                            objDepartment.PKDepartment Then

                            blnFound = True
                            Exit For

                        End If

                    Next lngOuterCount

                    'return value from Select is TRUE only if all
                    'calls are successful

                    If Not blnFound And Not objDepartment.DepartmentName = "" Then

                        ' Deletion runs only for departments that no employee refers to and that
                        ' have a non-empty name; unnamed departments are kept even when unused.
                        blnOK = gobjVELRERIX.TorteTecDeleteEntity("Department", _
                                        objDepartment)

                    End If

                Next objDepartment

            Case modEnums.qgDivDeptLoc.qgDivision

                objDivisions = New VELRERIX.clsDivisions
                blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, _
                                                                        objDivisions)

                For Each objDivision In objDivisions.CollectionObj

                    blnFound = False

                    ' The same linear search as for departments, here over division keys.
                    For lngOuterCount = 1 To vcolCollectionofItems.Count

                        If vcolCollectionofItems(lngOuterCount) = _
                            objDivision.PKDivision Then

                            blnFound = True
                            Exit For

                        End If

                    Next lngOuterCount

                    'return value from Select is TRUE only if all
                    'calls are successful

                    If Not blnFound And Not objDivision.DivisionName = "" Then

                        ' As with departments, an unused division is deleted only when it has a
                        ' name.
                        blnOK = gobjVELRERIX.TorteTecDeleteEntity("Division", _
                                        objDivision)

                    End If

                Next objDivision

            Case modEnums.qgDivDeptLoc.qgLocation

                objLocations = New VELRERIX.clsLocations
                blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, _
                                                                        objLocations)

                For Each objLocation In objLocations.CollectionObj

                    blnFound = False

                    ' The same linear search, here over location keys.
                    For lngOuterCount = 1 To vcolCollectionofItems.Count

                        If vcolCollectionofItems(lngOuterCount) = _
                            objLocation.PKLocation Then

                            blnFound = True
                            Exit For

                        End If

                    Next lngOuterCount

                    'return value from Select is TRUE only if all
                    'calls are successful

                    If Not blnFound And Not objLocation.LocationName = "" Then

                        ' An unused location is deleted only if its name is not empty.
                        blnOK = gobjVELRERIX.TorteTecDeleteEntity("Location", _
                                        objLocation)

                    End If

                Next objLocation

        End Select

        '-----------------------------------------------------------------
        DeleteSuperfluousItems = blnOK

ExitLabel:
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.DeleteSuperfluousItems"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' For each user whose name is exactly "SVR", creates a UserCompany row for the company
    ''' granting all six rights, unless that user already has a row for the company. Returns False
    ''' as soon as an insert fails. It returns True when it finishes, and that includes the case
    ''' where no user is called SVR.
    ''' </summary>
    Private Function AddUserCompanyForSVR(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objUsers As New VELRERIX.clsUsers
        Dim objUser As VELRERIX.clsUser
        Dim lngSVRUserPK As Integer
        Dim objUserCompanys As VELRERIX.clsUserCompanys
        Dim objUserCompany As VELRERIX.clsUserCompany

        'get the PK of user SVR
        blnOK = gobjVELRERIX.TorteTecSelectEntities("User", _
                                                    VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, _
                                                    objUsers, _
                                                    Nothing, _
                                                    0)

        For Each objUser In objUsers.CollectionObj

            ' Unlike the name functions, this comparison is case-sensitive, so "svr" is not
            ' matched.
            If objUser.UserName = "SVR" Then

                'got it
                lngSVRUserPK = objUser.PKUser
                objUserCompanys = New VELRERIX.clsUserCompanys
                blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", _
                                                            "Company", _
                                                            vlngPKCompany, _
                                                            objUserCompanys, _
                                                            "")

                'check if its not already there
                For Each objUserCompany In objUserCompanys.CollectionObj

                    ' A row is found when it links this SVR user to this company, which blocks a
                    ' second insert for the same pair.
                    If objUserCompany.FKUser = lngSVRUserPK And _
                       objUserCompany.FKCompany = vlngPKCompany Then

                        ' This user already has a row, so move on to any later users named SVR.
                        GoTo NextSVRUser

                    End If

                Next objUserCompany

                'if thats all clear dim new one now
                objUserCompany = New VELRERIX.clsUserCompany
                With objUserCompany

                    ' Every right is set to True, giving SVR full view, edit, delete and
                    ' back-process access for the company.
                    .CompanyEdit = True
                    .CompanyView = True
                    .EmployeeBackProcess = True
                    .EmployeeDelete = True
                    .EmployeeEdit = True
                    .EmployeeView = True
                    .FKUser = lngSVRUserPK
                    .FKCompany = vlngPKCompany

                End With

                ' A failed insert leaves the return value False and skips any later users named
                ' SVR.
                If Not modTarget.InsertUserCompanyRecord(objUserCompany) Then
                    Exit Function
                End If

            End If

' The label sits just before Next, so jumping here from the inner loop moves on to the next user.
NextSVRUser:
        Next objUser

        '-----------------------------------------------------------------
ExitLabel:
        ' Reached by falling out of the loop, so True means every needed insert succeeded.
        AddUserCompanyForSVR = True
        Exit Function

        '-----------------------------------------------------------------
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.AddUserCompanyForSVR"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
