' Holds a clsQTACBL instance, created with each object, and an ADODB connection field that starts
' as Nothing.
Option Strict Off
Option Explicit On
Imports ADODB
Imports QTAC1617DAEOY
Public Class clsImportFromTempEmployee
	
	Private Const mstr_MODULE_NAME As String = "clsImportFromTempCompany"
	
	Private gobjQTAC1415BL As New clsQTACBL
	
	Private mcnnTorteTec As ADODB.Connection
	
End Class
