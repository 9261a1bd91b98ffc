' Builds a text SqlCommand on the caller's connection to create portal stored procedures, showing
' any SqlException in a message box and returning False.
Imports System.Data.SqlClient

Partial Module modCreateProcs

#Region "Create Portal Stored Procedures"
    Public Function CreatePortalStoredProcedures(ByVal vcnn As SqlConnection) As Boolean
        Dim blnReturn As Boolean
        Dim cmd As SqlCommand = vcnn.CreateCommand()
        cmd.CommandType = CommandType.Text
        blnReturn = True
        Dim sql As String = " "

        Try

            ' ************* end of procedures *********************

        Catch ex As SqlException

            MsgBox(ex.InnerException.ToString)
            blnReturn = False

        Finally

            ' Set in Finally, so the caller gets True unless the catch cleared the flag.
            CreatePortalStoredProcedures = blnReturn

        End Try ' ***** View Try/Catch

    End Function

#End Region

End Module
