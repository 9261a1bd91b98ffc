Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The re-enrolment date job as NORSAVEL drives it. SQL Server is not here: App.config points the
''' data layer at a port where the test listens, so the screen's company query connects, gets no
''' answer and is reported in a message box.
''' </summary>
Public Class SysaVioTests

    <Fact>
    Public Sub ReEnrolment_OpensTheScreenForTheCompany_AndRunsUpToItsQuery()
        Dim objInitialise As New SysaVio.clsInitialise
        Dim objServer As New TcpListener(IPAddress.Loopback, 14331)
        Dim lstClosed As New List(Of String)
        Dim tmrClose As New Timer With {.Interval = 300}

        ' Closes what the job opens, newest first: the error message, then the screen.
        AddHandler tmrClose.Tick,
            Sub()
                If Application.OpenForms.Count > 0 Then
                    lstClosed.Add(Application.OpenForms(Application.OpenForms.Count - 1).Name)
                    Application.OpenForms(Application.OpenForms.Count - 1).Close()
                End If
            End Sub
        objServer.Start()
        tmrClose.Start()
        Try
            objInitialise.Initialise(7)

            Assert.True(objServer.Pending())
        Finally
            tmrClose.Stop()
            objServer.Stop()
        End Try

        Assert.Equal({"", "frmAEReEnrolment"}, lstClosed)
        Assert.Equal(GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE, objInitialise._dtmRenenrolmentDate)
    End Sub

End Class
