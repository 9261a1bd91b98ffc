' Runs a bulk update of employment allowance for all companies in the current company's section.
' cmdUpdate looks the section up through gobjVELRERIX, asks for confirmation naming it, then
' reports the row count that the update call fills in. Errors in these members are re-raised with
' a Source of NORSAVEL replaced by the form and member name, and the Dirty setter refreshes
' controls through EnableControls.
Option Explicit On

Imports VB = Microsoft.VisualBasic 'Remove Microsoft.VisualBasic from intellisense.

Public Class frmBulkEmploymentAllowance

   Private Const mstr_MODULE_NAME As String = "frmBulkEmploymentAllowance"

   Private mblnDirty As Boolean
   Private mblnPopulated As Boolean

   Public Property Populated() As Boolean
      Get
         Populated = mblnPopulated
      End Get
      Set(ByVal Value As Boolean)
         mblnPopulated = Value
      End Set
   End Property

   Public Property Dirty() As Boolean
      Get
         Dirty = mblnDirty
      End Get
      Set(ByVal Value As Boolean)
         'Purpose : Sets the dirty flag and refreshes the state of the controls.

         On Error GoTo HandleException
         '-----------------------------------------
         mblnDirty = Value
         EnableControls()
         '-----------------------------------------
         Exit Property

HandleException:
         With Err()
            If UCase$(.Source) = "NORSAVEL" Then .Source = "frmBulkEmploymentAllowance.Dirty (Property Let)"
            ' Re-raises rather than displaying, so whoever set the property receives the error
            ' with its Source rewritten.
            Err.Raise(.Number, .Source, .Description)
         End With
      End Set
   End Property

   Private Function Initialise() As Boolean
      'Purpose : Sets the form icon.

      DisplayFormIcon(Me)
   End Function

   Private Sub EnableControls()
      'Parameters : None
      'Returns : None

      On Error GoTo HandleException

      Exit Sub

HandleException:
      With Err()
         If UCase$(.Source) = "NORSAVEL" Then .Source = "frmBulkEmploymentAllowance.EnableControls"
         Err.Raise(.Number, .Source, .Description)
      End With
   End Sub

   Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
      Close()
   End Sub

   Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click

      ' Passed to the update call to receive the count; it stays 0 when the user answers No, so
      ' the message then reads "0 records updated."
      Dim lngTotalRowsAffected As Long

      On Error GoTo HandleException

      Dim blnOK As Boolean = False
      Dim oSection As VELRERIX.clsSections = New VELRERIX.clsSections

      blnOK = gobjVELRERIX.TorteTecSelectEntity("Section", gobjGlobalData.CurrentCompany.FKSection, oSection)
      ' Stops silently when the lookup fails or finds no section, since Item(1) below needs at
      ' least one entry.
      If Not blnOK OrElse oSection.Count = 0 Then Exit Sub

      If MsgBox("Do you want to update all companies in Section " & oSection.Item(1).Section & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle) = MsgBoxResult.Yes Then
         blnOK = gobjVELRERIX.TorteTecUpdateCompanyEmployeementAllowance(gobjGlobalData.CurrentCompany.FKSection, lngTotalRowsAffected)
      End If

      ' Picks the singular only for exactly 1, e.g. 1 gives "1 record updated." and 3 gives "3
      ' records updated."
      If lngTotalRowsAffected = 1 Then
         DisplayInformationMessage(lngTotalRowsAffected & " record updated.")
      Else
         DisplayInformationMessage(lngTotalRowsAffected & " records updated.")
      End If

      Exit Sub

HandleException:
      With Err()
         If UCase$(.Source) = "NORSAVEL" Then .Source = "frmBulkEmploymentAllowance.cmdUpdate_Click"
         Err.Raise(.Number, .Source, .Description)
      End With
   End Sub

   Private Sub frmBulkEmploymentAllowance_Load(sender As Object, e As EventArgs) Handles Me.Load
      Initialise()
   End Sub
End Class
