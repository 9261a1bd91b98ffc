Imports System.Windows.Forms

''' <summary>
''' The tests run under Xvfb, where a message box the program shows would wait for a click: each is
''' closed as soon as its message loop is idle.
''' </summary>
Friend Module TestHost

    Private mblnClosing As Boolean

    Friend Sub CloseModalBoxes()
        If mblnClosing Then Return
        mblnClosing = True
        AddHandler Application.Idle,
            Sub(sender, e)
                For Each frmOpen As Form In Application.OpenForms
                    If frmOpen.Modal Then frmOpen.Close() : Exit For
                Next
            End Sub
    End Sub

End Module
