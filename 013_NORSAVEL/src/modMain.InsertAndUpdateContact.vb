Imports VELRERIX
Imports NORSAVELDAL
Imports TelreNia
Imports System.Windows.Forms
Imports System.Web.UI
Imports System.Web
Imports System.Math
Imports System.Security.Cryptography
Imports System.IO.Path

Partial Module modMain

#Region "FindByID Forms"

  Public Function CopyControlsToContactObject(ByRef robjContact As VELRERIX.clsContact, _
                                         ByRef rfrmFBI As Form) As Boolean
    'Get all data from the controls on the Form and puts it in the relevant Entity object
    'Created     : 20060510
    Dim lobjDataItem As DataItem
    Dim frmContactForm As frmFBI

    '<MARK>CONTACT AREA 2: </MARK>

    frmContactForm = New frmFBI

    On Error GoTo PROC_ERR

    Dim frmForm As FormCollection = Application.OpenForms
    ' Controls are read from the passed form rfrmFBI. If it is Nothing, the first control
    ' access jumps to PROC_ERR.
    frmContactForm = CType(rfrmFBI, frmFBI)

    With robjContact
      .Email = Trim(frmContactForm.txtEmail.Text)
      If frmContactForm.chkEmailPreferred.Checked = True Then
        .EmailPreferred = True
      Else
        .EmailPreferred = False
      End If
      If frmContactForm.chkEmailWork.Checked = True Then
        ' The work flags are stored as the strings "1" (work) and "0" (not work), not as Booleans.
        .EmailType = CStr(1)
      Else
        .EmailType = CStr(0)
      End If
      If frmContactForm.chkFaxMobile.Checked = True Then
        .FaxMobile = True
      Else
        .FaxMobile = False
      End If
      .FaxNumber = Trim(frmContactForm.txtFax.Text)
      .FaxExtension = Trim(frmContactForm.txtFaxExtension.Text)
      If frmContactForm.chkFaxPreferred.Checked = True Then
        .FaxPreferred = True
      Else
        .FaxPreferred = False
      End If
      If frmContactForm.chkFaxWork.Checked = True Then
        .FaxType = CStr(1)
      Else
        .FaxType = CStr(0)
      End If
      ' With no title selected, FKLUTitle keeps whatever the object already holds, so an update
      ' leaves the stored title unchanged.
      If frmContactForm.cboTitle.SelectedIndex = -1 Then
      Else
        lobjDataItem = frmContactForm.cboTitle.Items(frmContactForm.cboTitle.SelectedIndex)
        .FKLUTitle = CLng(lobjDataItem.ID)
      End If
      .Forename = Trim(frmContactForm.txtForename.Text)
      .Surname = Trim(frmContactForm.txtSurname.Text)
      .TelephoneExtension = Trim(frmContactForm.txtTelephoneExtension.Text)
      If frmContactForm.chkTelephoneMobile.Checked = True Then
        .TelephoneMobile = True
      Else
        .TelephoneMobile = False
      End If
      .TelephoneNumber = Trim(frmContactForm.txtTelephone.Text)
      If frmContactForm.chkTelephonePreferred.Checked = True Then
        .TelephonePreferred = True
      Else
        .TelephonePreferred = False
      End If
      If frmContactForm.chkTelephoneWork.Checked = True Then
        .TelephoneType = CStr(1)
      Else
        .TelephoneType = CStr(0)
      End If
    End With

    Return True

PROC_EXIT:
    Exit Function

PROC_ERR:
    ' Only errors raised with source "NORSAVEL" (any case) are relabelled with this routine's
    ' name. Others are raised again with their original source.
    If UCase(Err.Source) = "NORSAVEL" Then
      Err.Source = "modMain.CopyControlsToContactObject"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Function

  Public Function InsertContact(ByRef rlngPKContact As Integer, ByRef rfrmFBI As Form) As Boolean
    'Insert Contact record
    'Called by   : FBI buttons
    'Created     : 20060509
    Dim lobjContact As VELRERIX.clsContact
    Dim lobjContacts As VELRERIX.clsContacts

    '<MARK>CONTACT AREA 3: </MARK>

    'Setup the application ready to insert the Entity record
    On Error GoTo PROC_ERR

    lobjContact = New VELRERIX.clsContact

    CopyControlsToContactObject(lobjContact, rfrmFBI)

    'insert the Entity record
    InsertContact = gobjVELRERIX.TorteTecInsertEntity("Contact", lobjContact, -1)

    'Get the ID of the inserted record to pass back to the calling module
    lobjContacts = New VELRERIX.clsContacts()
    ' The new key is read back as the latest Contact record after the insert. If that read fails,
    ' rlngPKContact is left unchanged.
    If gobjVELRERIX.TorteTecSelectEntityLatest("Contact", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.tortetecAll, lobjContacts) Then
      ' The collection is 1-based, so Item(1) is the first record returned.
      rlngPKContact = CInt(lobjContacts.Item(1).PKContact)
    End If

PROC_EXIT:
    lobjContact = Nothing
    lobjContacts = Nothing
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then
      Err.Source = "modMain.InsertContact"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Function

  Public Function UpdateContact(ByVal vlngPKContact As Integer, ByRef rfrmFBI As Form) As Boolean
    'Update the Contact entity record
    'Created     : 20060509
    Dim lblnOK As Boolean
    Dim lobjContacts As VELRERIX.clsContacts

    '<MARK>CONTACT AREA 4: </MARK>

    On Error GoTo PROC_ERR

    lobjContacts = New VELRERIX.clsContacts

    lblnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", vlngPKContact, lobjContacts)
    UpdateContact = lblnOK
    If lblnOK = True Then
      Select Case lobjContacts.Count
        ' An unknown key shows a message and returns False without updating.
        Case 0
          DisplayInformationMessage("There is no Contact with this ID.")
          UpdateContact = False

        Case 1
          With lobjContacts.Item(1)
            ' The stored record is overwritten with the screen values, so fields not on the screen
            ' keep their stored values.
            lblnOK = CopyControlsToContactObject(lobjContacts.Item(1), rfrmFBI)
            If lblnOK = True Then
              UpdateContact = gobjVELRERIX.TorteTecUpdateEntity("Contact", lobjContacts.Item(1))
            Else
              UpdateContact = False
            End If
          End With

      End Select
    Else
      ' The result stays False from the failed read.
      DisplayInformationMessage("Problem reading data.")
    End If

PROC_EXIT:
    lobjContacts = Nothing
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "NORSAVEL" Then
      Err.Source = "modMain.UpdateContact"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Resume PROC_EXIT
  End Function

#End Region

End Module
