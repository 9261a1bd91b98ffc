Imports DefaultColumnValues = GalneRen.Generic.Constants.clsDefaultColumnValues
''' <summary>
''' Entry point for NORSAVEL's "Select re-enrolment" menu and re-enrolment prompt: opens the
''' Select Re-enrolment Date screen for a company and, once it closes, hands back the re-enrolment
''' date the company holds in _dtmRenenrolmentDate.
''' </summary>
Public Class clsInitialise

    ''' <summary>
    ''' The company's re-enrolment date after the screen has closed; the default date when the
    ''' company was not found.
    ''' </summary>
    Public _dtmRenenrolmentDate As DateTime = DefaultColumnValues.dtm_DEFAULT_VALUE

    Public Function Initialise(ByVal vlngPKCompany As Long) As Boolean
        Dim frmReEnrolment As New frmAEReEnrolment(vlngPKCompany)

        ' The screen reports its errors through the message object its caller hands in.
        frmReEnrolment._objMessage = New NORMEVEX.Message.clsMessage
        frmReEnrolment.ShowDialog()

        ' Save writes the chosen date into the company row the screen loaded.
        If frmReEnrolment._drCompany IsNot Nothing Then
            _dtmRenenrolmentDate = frmReEnrolment._drCompany.dtmReEnrolmentDate
        End If
        frmReEnrolment.Dispose()

        Return True
    End Function

End Class
