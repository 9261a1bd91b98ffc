' Holds the state behind an employee form and sets the form up. Initialise builds the employee
' collections, fills the lists, picks the starting employee and loads them. It then sets Populated
' to True before setting Dirty to False, because the Dirty and DirtyEmpBF setters only act once
' Populated is True. After that, the first change that marks the form dirty in Update mode tries
' to lock the chosen employee through LockUnlockEmployee. Every later Dirty change switches the
' controls through EnableControls.
Imports ADODB
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports NorteTor

Partial Friend Class frmEmployeeBF
  Inherits System.Windows.Forms.Form

#Region "Properties"
  Public Property StartPKEmployee As Integer
    Get
      StartPKEmployee = mlngStartPKEmployee
    End Get
    Set(ByVal vlngStartPKEmployee As Integer)
      mlngStartPKEmployee = vlngStartPKEmployee
    End Set
  End Property
#End Region

#Region "Additional Properties"
  Public Property Populated As Boolean
    Get
      Populated = mblnPopulated
    End Get
    Set(ByVal vblnPopulated As Boolean)
      mblnPopulated = vblnPopulated
    End Set
  End Property

  Public Property ChangesSaved As Boolean
    Get
      ChangesSaved = mblnChangesSaved
    End Get
    Set(ByVal vblnChangesSaved As Boolean)
      mblnChangesSaved = vblnChangesSaved
    End Set
  End Property

  Public Property ModificationModeEmpBF As modEnums.qgModificationModeEnum
    Get
      ModificationModeEmpBF = mlngModificationModeEmpBF
    End Get
    Set(ByVal vlngModificationModeEmpBF As modEnums.qgModificationModeEnum)
      mlngModificationModeEmpBF = vlngModificationModeEmpBF
    End Set
  End Property
#End Region

#Region "clsEmployeeBr Properties"
  Public Property ModificationMode As modEnums.qgModificationModeEnum
    Get
      ModificationMode = mlngModificationMode
    End Get
    Set(ByVal vlngModificationMode As modEnums.qgModificationModeEnum)
      mlngModificationMode = vlngModificationMode
    End Set
  End Property

  ''' <summary>
  ''' Locking is attempted only on a change from clean to dirty on a populated form. A form already
  ''' dirty, or one still loading, skips the lock.
  ''' </summary>
  Public Property Dirty As Boolean
  ' Gets/sets whether the user has changed the data on the form and so the form is now
  ' dirty.
  '
  ' Dirty state affects the form's controls:
  '
  ' * when the state changes from clean (FALSE) to dirty (TRUE), and the form is in Update
  '   mode, then the form is locked for editing by this user

  Get
    Dirty = mblnDirty
  End Get
  Set(ByVal vblnDirty As Boolean)
    Dim strUser As String
    Dim lngEmployeeID As Integer
    Dim cboItem As DataItem
    Dim blnSuccess As Boolean
    Dim dtTimeLocked As Date
    Dim qge As frmEmployeeBF.qgFormStateEnum

    On Error GoTo ErrHandler

    If Populated Then
      If Not mblnDirty Then
        If vblnDirty Then
          If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
            strUser = gobjGlobalData.CurrentUser.UserName
            ' A SelectedIndex of -1 means no employee is selected, so 0 is passed to the lock call
            ' as the ID.
            If cboEmployee.SelectedIndex >= 0 Then
              cboItem = cboEmployee.Items(cboEmployee.SelectedIndex)
              lngEmployeeID = cboItem.ID
            Else
              lngEmployeeID = 0
            End If
            ' dtTimeLocked is passed into the lock call and is used afterwards both for the locked
            ' date and in the warning, so the call is expected to fill it in.
            blnSuccess = LockUnlockEmployee(lngEmployeeID, TorteTecRecLockEnum.qgLockToLock, strUser, dtTimeLocked)
            If blnSuccess Then
              With mobjEmployee
                .Locked = True
                .LockedBy = strUser
                .LockedDate = dtTimeLocked
              End With
            Else
              ' If the lock fails, the incoming value is forced to False. The form then stays
              ' clean and in its default state instead of entering modification.
              DisplayWarningMessage("Employee record was locked by " & strUser & " at " & dtTimeLocked & ".")
              Populated = False
              Populated = True
              vblnDirty = False
              ' message and let form load
            End If
          End If
        End If
      End If
      mblnDirty = vblnDirty
      If vblnDirty Then
        qge = frmEmployeeBF.qgFormStateEnum.qgFormStateModification
      Else
        qge = frmEmployeeBF.qgFormStateEnum.qgFormStateDefault
        ' Becoming clean always puts the form back in Update mode, whatever mode it was in before.
        ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
      End If
      Call EnableControls(qge)
    End If

    Exit Property

ErrHandler:
    With Err
      ' A Source of "NORSAVEL" in any letter case is replaced with this member's name before the
      ' error is raised again to the caller.
      If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.Dirty (Property Let)"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Set
  End Property

  Public Property DirtyEmpBF As Boolean
    Get
      DirtyEmpBF = mblnDirtyEmpBF
    End Get
    Set(ByVal vblnDirtyBF As Boolean)
      mblnDirtyEmpBF = vblnDirtyBF
      ' This runs only once the form is populated. The Nothing check comes second, so when no
      ' mobjEmployeeBF exists, Insert mode wins even when the value being set is True.
      If Populated Then
        If vblnDirtyBF Then
          ModificationModeEmpBF = modEnums.qgModificationModeEnum.qgModificationModeUpdate
        End If
        If mobjEmployeeBF Is Nothing Then
          ModificationModeEmpBF = modEnums.qgModificationModeEnum.qgModificationModeInsert
        End If

      End If
    End Set
  End Property

  Public Property DirtyEmpBFNI As Boolean
    Get
      DirtyEmpBFNI = mblnDirtyEmpBFNI
    End Get
    Set(ByVal vblnDirtyNI As Boolean)
      mblnDirtyEmpBFNI = vblnDirtyNI
    End Set
  End Property

  Private Function Initialise() As Boolean
    On Error GoTo Initialise_Err

    Populated = False

    Call DisplayFormIcon(Me)

    mcolEmployeesForCompanys = New clsEmployeesForCompanys

    mobjEmployeeBF = New clsEmployeeBF
    mcolEmployeeBFNIs = New clsEmployeeBFNIs

    PopulateForm()
    SetDefaultValues()

    ' A start key of -1 selects the first employee in the list. Any other key selects the current
    ' employee's staff number and the employee whose item data matches the key.
    If StartPKEmployee = -1 Then
      cboEmployee.SelectedIndex = 0
    Else
      cboStaffNumber.SelectedIndex = GetListIndexFromValuecbo(cboStaffNumber, gobjGlobalData.CurrentEmployee.StaffNo)
      cboEmployee.SelectedIndex = GetListIndexFromItemDataCbo(cboEmployee, StartPKEmployee)
    End If

    Call PopulateCurrentEmployee()

    ' The payroll ID is loaded only when the current employee left the form in Update mode.
    If ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
      Call PopulatePayrollID()
    End If

    Populated = True

    ' Populated has to be True before this line, or the setter would skip EnableControls and leave
    ' the controls in their designer state.
    Dirty = False

    Exit Function

Initialise_Err:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeBF.Initialise"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

#End Region

End Class
