Partial Friend Class frmMoreInfo
    Inherits System.Windows.Forms.Form

    ''--------------------------------------------------------------------------------
    ''Sub		:	TidyForm
    ''Purpose	:	Ensures that all resources are released and any tidy up
    ''			is performed.
    ''--------------------------------------------------------------------------------
    Private Sub TidyForm()

        On Error GoTo ErrHandler

        ' Keeps the normal path from falling through into the error handler.
        Exit Sub

ErrHandler:

        Dim objError As ErrObject
        objError = Err
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "frmMoreinfo.TidyForm"
        ' Raising again hands the error to the FormClosed handler. Because UCase is applied first,
        ' any casing of "NORSAVEL" as the source is relabelled to this routine.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        'UPGRADE_NOTE: Object objError may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objError = Nothing

    End Sub
    Private Sub frmMoreInfo_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Any error re-raised by TidyForm leaves this handler unhandled.
        TidyForm()

    End Sub

End Class
