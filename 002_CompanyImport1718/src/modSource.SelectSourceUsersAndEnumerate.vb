Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module modSource
	
    Public Function SelectSourceUserRecords(ByRef rcolUsersSource As VELRERIX.clsUsers, ByRef rcolUserNumbers As Collection) As Boolean
        Dim lngHandle As Integer
        Dim blnFileOpen As Boolean
        Dim lngUpperBound As Integer
        Dim lngArrayIndex As Integer
        Dim objUser As VELRERIX.clsUser
        Dim strUserName As String
        Dim strUniqueUserName As String
        'UPGRADE_NOTE: Object udtUsr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Dim udtUsr As QGOLDUSR

        On Error GoTo ErrorTrap
		
        'Populate the User Object with all of the users in the Source
        If rcolUsersSource Is Nothing Then rcolUsersSource = New VELRERIX.clsUsers
        ' Both collections are ByRef, so the caller gets the new instances created here when it
        ' passes Nothing.
        If rcolUserNumbers Is Nothing Then rcolUserNumbers = New Collection

        Select Case gobjGlobalData.SourceAppType

            Case qgSourceAppTypeEnum.qgSourceTorteTec
                ' File number 4 is also used by SelectSourceUserRecord. Both must not have the
                ' file open at once, because FileOpen on a number already in use raises an error.
                lngHandle = 4
                FileOpen(lngHandle, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileUsr, OpenMode.Random, , , Len(udtUsr))
                blnFileOpen = True
                ' The division is rounded to Integer under Option Strict Off, so the file length
                ' should be a whole multiple of the record length.
                lngUpperBound = LOF(lngHandle) / Len(udtUsr)

                For lngArrayIndex = 1 To lngUpperBound

                    FileGet(lngHandle, udtUsr, lngArrayIndex)
                    ' A record is skipped only when its name starts with "User No " and its
                    ' decrypted password also equals the fixed value. Every other record is
                    ' imported, even if only one of the two tests holds.
                    If VB.Left(udtUsr.UserName, Len("User No ")) <> "User No " Or DecryptTorteTec2001Password(udtUsr.Password) <> "SSSSSSSS" Then

                        '1. Assign a unique name to the u/n
                        strUserName = UCase(Trim(udtUsr.UserName))
                        strUniqueUserName = MakeUserNameUnique(strUserName, rcolUsersSource)
                        If strUniqueUserName <> strUserName Then

                        End If
                        ' Collection keys must be unique, so a repeated name would raise an error
                        ' here and fail the whole import. The stored value is the 1-based record
                        ' number, which is the same index FileGet takes when
                        ' SelectSourceUserRecord reads the record again.
                        rcolUserNumbers.Add(lngArrayIndex, strUniqueUserName)

                        objUser = rcolUsersSource.Add(lngArrayIndex)

                        With objUser
                            .UserName = strUniqueUserName
                            ' The password is stored trimmed and upper-cased.
                            .Password = UCase(Trim(DecryptTorteTec2001Password(udtUsr.Password)))
                            .Locked = udtUsr.Locked
                            .LoggedOn = False
                            ' The first record kept, in file order, becomes the only supervisor.
                            ' Reordering the file or the skip test changes who gets supervisor
                            ' rights.
                            If rcolUsersSource.Count = 1 Then
                                .Supervisor = True
                            Else
                                .Supervisor = False
                            End If
                            .FKCompany = -1
                            .FKEmployee = -1
                            .RestoreWindowState = True
                            .ShowSplashScreen = True
                            .RestoreCurrentCompany = True
                            .RestoreCurrentEmployee = True
                            .RestoreGroupingPriority = True
                            .MDIWindowState = 0
                            .QPayMode = True
                            .Archive = True
                            ' Non-supervisors keep whatever default clsUser gives QPayModeAllowed.
                            If .Supervisor Then .QPayModeAllowed = True
                        End With
                    End If
                Next lngArrayIndex

                ' If no record survives the filter, a fallback supervisor named SVR is added so
                ' the imported data still has a login with full rights.
                If rcolUsersSource.Count = 0 Then
                    rcolUserNumbers.Add(1, "SVR")

                    objUser = rcolUsersSource.Add(lngArrayIndex)

                    With objUser
                        .UserName = "SVR"
                        .Password = "SVR"
                        .Locked = False
                        .LoggedOn = False
                        .Supervisor = True
                        .FKCompany = -1
                        .FKEmployee = -1
                        .RestoreWindowState = True
                        .ShowSplashScreen = True
                        .RestoreCurrentCompany = True
                        .RestoreCurrentEmployee = True
                        .RestoreGroupingPriority = True
                        .MDIWindowState = 0
                        .QPayMode = True
                        .Archive = True
                    End With

                End If

                FileClose(lngHandle)
                'UPGRADE_NOTE: Object objUser may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                objUser = Nothing
				
            Case qgSourceAppTypeEnum.qgSourceSage7
                'NOTE: Handled in "PopulateSourceArrays"
				
        End Select
		
        SelectSourceUserRecords = True
		
        Exit Function

ErrorTrap: 
        Dim objError As ErrObject = VB.Err
        ' Only errors raised within this application are relabelled with the function name. Errors
        ' from the runtime or libraries keep their own source when re-raised to the caller.
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "modSource.SelectSourceUserRecords"
        End If
        If blnFileOpen Then FileClose(lngHandle)
        'UPGRADE_NOTE: Raise was upgraded to Err.Raise. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        objError.Raise(VB.Err.Number, objError.Source, VB.Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing
		
    End Function
	
    Public Function SelectSourceUserRecord(ByVal vlngCompanyNumber As Integer, ByVal vlngPKCompany As Integer, ByVal vlngUserNumber As Integer, ByVal vlngPKUser As Integer, ByRef robjUserCompany As VELRERIX.clsUserCompany) As Boolean
        Dim lngHandle As Integer
        Dim blnFileOpen As Boolean
        Dim blnAuthorised As Boolean
        Dim blnBacktrack As Boolean
        Dim strUserName As String
        'UPGRADE_NOTE: Object udtUsr may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Dim udtUsr As QGOLDUSR

        On Error GoTo ErrorTrap

        If robjUserCompany Is Nothing Then robjUserCompany = New VELRERIX.clsUserCompany

        Select Case gobjGlobalData.SourceAppType

            ' Multi-folder sources carry no per-user rights, so every user gets full rights on
            ' every company.
            Case qgSourceAppTypeEnum.qgSourceGeneric

                With robjUserCompany
                    .FKUser = vlngPKUser
                    .FKCompany = vlngPKCompany
                    .EmployeeView = True
                    .EmployeeEdit = True
                    .EmployeeBackProcess = True
                    .EmployeeDelete = True
                    .CompanyView = True
                    .CompanyEdit = True
                End With

            Case qgSourceAppTypeEnum.qgSourceTorteTec

                lngHandle = 4
                FileOpen(lngHandle, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileUsr, OpenMode.Random, , , Len(udtUsr))
                blnFileOpen = True

                FileGet(lngHandle, udtUsr, vlngUserNumber)
				
                ' The record has already been copied into udtUsr, so closing here keeps the file
                ' open only for the single read.
                FileClose(lngHandle)
				
                strUserName = UCase(Trim(udtUsr.UserName))
				
                ' The per-company Authorise flag alone drives view, edit and delete for both
                ' employees and the company. Back-processing follows the user-wide Backtrack flag
                ' instead.
                blnAuthorised = udtUsr.Authorise(vlngCompanyNumber)
                blnBacktrack = udtUsr.Backtrack
				
                With robjUserCompany
                    .FKUser = vlngPKUser
                    .FKCompany = vlngPKCompany
                    .EmployeeView = blnAuthorised
                    .EmployeeEdit = blnAuthorised
                    .EmployeeBackProcess = blnBacktrack
                    .EmployeeDelete = blnAuthorised
                    .CompanyView = blnAuthorised
                    .CompanyEdit = blnAuthorised
                End With

            ' Rights are left at the clsUserCompany defaults and the function still reports
            ' success.
            Case qgSourceAppTypeEnum.qgSourceSage7
				
        End Select
		
        SelectSourceUserRecord = True
		
        Exit Function

ErrorTrap: 
        Dim objError As ErrObject = VB.Err
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "modSource.SelectSourceUserRecord"
        End If
        If blnFileOpen Then FileClose(lngHandle)
        'UPGRADE_NOTE: Raise was upgraded to Err.Raise. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        objError.Raise(VB.Err.Number, objError.Source, VB.Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing
		
    End Function

    Public Function EnumerateCompanies(ByRef rcolCompanies As Collection) As Boolean
        On Error GoTo ErrorTrap

        Select Case gobjGlobalData.SourceAppType
            Case qgSourceAppTypeEnum.qgSourceGeneric
                'Enumerate all of the Company subfolders
                GetDirectories(gobjGlobalData.SourceFolder, rcolCompanies)
            ' This source has a single company file, so no companies are added and the collection
            ' is left as passed.
            Case qgSourceAppTypeEnum.qgSourceTorteTec
                'Do nothing
            Case qgSourceAppTypeEnum.qgSourceSage7
        End Select

        EnumerateCompanies = True

        Exit Function

ErrorTrap:

        Dim objError As ErrObject = VB.Err
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "modSource.EnumerateCompanies"
        End If
        'UPGRADE_NOTE: Raise was upgraded to Err.Raise. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        objError.Raise(VB.Err.Number, objError.Source, VB.Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing

    End Function

    Public Function EnumerateEmployees(ByRef rcolEmpNames As Collection, ByRef rcolCoNames As clsMigrateCompanys) As Boolean
		
        On Error GoTo ErrorTrap

        Select Case gobjGlobalData.SourceAppType

            Case qgSourceAppTypeEnum.qgSourceTorteTec

            Case qgSourceAppTypeEnum.qgSourceSage7

        End Select
		
        EnumerateEmployees = True
		
        Exit Function
		
ErrorTrap: 
        Dim objError As ErrObject = VB.Err
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "modSource.EnumerateEmployees"
        End If
        'UPGRADE_NOTE: Raise was upgraded to Err.Raise. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        objError.Raise(VB.Err.Number, objError.Source, VB.Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing
		
    End Function

    Public Function EnumeratePayPeriods(ByRef rcolPayPeriods As Collection) As Boolean

        Dim lngHandle As Integer
        Dim blnFileOpen As Boolean
        Dim lngUpperBound As Integer
        Dim lngArrayIndex As Integer
        'UPGRADE_NOTE: Object udtPay may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Dim udtPay As QPAYPAY

        On Error GoTo ErrorTrap

        Select Case gobjGlobalData.SourceAppType

            Case qgSourceAppTypeEnum.qgSourceTorteTec
                ' This function uses file number 8, which is separate from the user file's number
                ' 4.
                lngHandle = 8
                FileOpen(lngHandle, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFilePay, OpenMode.Random, , , Len(udtPay))
                blnFileOpen = True
                lngUpperBound = LOF(lngHandle) / Len(udtPay)
                ' With zero records the bar keeps its old range and stays in its old visibility,
                ' but the label below is still set.
                If lngUpperBound > 0 Then
                    With gfrmMainObject.prgMigration
                        .Minimum = 0
                        .Maximum = lngUpperBound
                        .Value = 0
                        .Visible = True
                    End With
                End If
                gfrmMainObject.lblProgress.Text = "Records Scanned:"

                For lngArrayIndex = 1 To lngUpperBound
                    FileGet(lngHandle, udtPay, lngArrayIndex)
                    ' The progress bar moves only on every 100th record to limit redraws. For
                    ' example, 300 gives Int(3)*100 = 300 and updates, while 250 gives 200 and
                    ' does not.
                    If Int(lngArrayIndex / 100) * 100 = lngArrayIndex Then
                        gfrmMainObject.prgMigration.Value = lngArrayIndex
                    End If
                    ' Only records with TaxWM above zero add a date. The dates are added without
                    ' keys, so several records with the same PayDate give several entries.
                    If udtPay.TaxWM > 0 Then
                        'UPGRADE_WARNING: Add has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
                        rcolPayPeriods.Add(udtPay.PayDate)
                    End If
                Next lngArrayIndex

                FileClose(lngHandle)

                ' The bar returns to its minimum so the next stage starts from empty.
                gfrmMainObject.prgMigration.Value = gfrmMainObject.prgMigration.Minimum

            Case qgSourceAppTypeEnum.qgSourceSage7
        End Select
		
        EnumeratePayPeriods = True

        Exit Function

ErrorTrap:

        Dim objError As ErrObject = VB.Err
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "modSource.EnumeratePayPeriods"
        End If
        If blnFileOpen Then FileClose(lngHandle)
        'UPGRADE_NOTE: Raise was upgraded to Err.Raise. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        objError.Raise(VB.Err.Number, objError.Source, VB.Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing

    End Function
	
    Public Function GetDirectories(ByVal vstrDirectoryPath As String, ByRef rcolDirectories As Collection) As Boolean
		
        Dim strDir As String

        On Error GoTo ErrorTrap:

        ' Dir with the Directory attribute also returns plain files, so each name is checked with
        ' GetAttr below.
        strDir = Dir(vstrDirectoryPath, FileAttribute.Directory)

        Do While strDir <> ""
            If strDir = "." Or strDir = ".." Then
                'Do Nothing
            Else
                ' The name is appended straight to the path, so the path must already end with a
                ' separator.
                If (GetAttr(vstrDirectoryPath & strDir) And FileAttribute.Directory) = FileAttribute.Directory Then
                    'UPGRADE_WARNING: Add has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
                    rcolDirectories.Add(strDir)
                End If
            End If
Continue_Do:
            strDir = Dir()
        Loop

        GetDirectories = True

        Exit Function

ErrorTrap:
        'Crashes if Source Directory path is INVALID ("Cannot find the specified path etc.")
        If VB.Err.Number = 5 Then
            Resume Continue_Do
        End If

        Dim objError As ErrObject = VB.Err
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            objError.Source = "modSource.GetDirectories"
        End If
        'UPGRADE_NOTE: Raise was upgraded to Err.Raise. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        objError.Raise(VB.Err.Number, objError.Source, VB.Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing

    End Function
	
End Module
