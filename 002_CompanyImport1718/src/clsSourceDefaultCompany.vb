''' <summary>
''' The source system's default company settings. ProcessCompany declares one; no source file
''' fills it yet, so it holds nothing.
''' </summary>
Friend Class clsSourceDefaultCompany
End Class
