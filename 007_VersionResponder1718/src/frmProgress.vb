''' <summary>
''' On load, downloads a setup program to a fixed local path, overwriting any existing file, with no
''' progress dialog.
''' </summary>
Public Class frmProgress

    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Computer.Network.DownloadFile("http://www.talmevik.co.uk/liveUpdate/update0910/setup.exe", "C:\Bones\Upgrade 11.1.0\Setup.exe", "", "", False, 100000, True)
    End Sub
End Class
