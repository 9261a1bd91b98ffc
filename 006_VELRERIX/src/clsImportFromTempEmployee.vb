' Keeps a clsQTACBL object, created with each instance, and an ADODB Connection field that starts
' as Nothing.
Imports ADODB
Imports NORSAVELDA
Public Class clsImportFromTempEmployee

    Private Const mstr_MODULE_NAME As String = "clsImportFromTempCompany"

    Dim gobjTALMEVIK1415BL As New clsQTACBL

    Dim mcnnTorteTec As Connection

End Class
