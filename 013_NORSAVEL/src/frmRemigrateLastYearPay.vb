' Form class whose only handler, Load, runs no code.
Option Strict Off
Option Explicit On

Public Class frmRemigrateLastYearPay

    Private Sub frmRemigrateLastYearPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
