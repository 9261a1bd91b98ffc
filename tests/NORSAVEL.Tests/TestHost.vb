Imports System.Windows.Forms

''' <summary>
''' The tests run under Xvfb, where a message box the program shows would wait for a click: each is
''' closed as soon as its message loop is idle. Only the topmost modal window is closed, so a window
''' whose closing shows a box of its own is not closed again from inside that box; a report's
''' selection window is left to the report-menu tests, which cancel it as a user would (closing it
''' runs its checks, which refuse with a box).
''' </summary>
Friend Module TestHost

    Private mblnClosing As Boolean

    Friend Sub CloseModalBoxes()
        If mblnClosing Then Return
        mblnClosing = True
        AddHandler Application.Idle,
            Sub(sender, e)
                Dim frmTop As Form = Nothing
                For Each frmOpen As Form In Application.OpenForms
                    If frmOpen.Modal Then frmTop = frmOpen
                Next
                If frmTop IsNot Nothing AndAlso Not TypeOf frmTop Is NORSAVEL.frmSelection Then frmTop.Close()
            End Sub
    End Sub

End Module
