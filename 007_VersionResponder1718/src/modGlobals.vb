Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' The globals the forms share: the program folder, the payroll database connection named in
''' datafiles\payroll.ini, the tax year and product variant of this run, and the form icon.
''' </summary>
Module modGlobals

    Public TaxYear As String = ""
    Public myVariant As String = ""

    ''' <summary>
    ''' The program folder, ending with the path separator.
    ''' </summary>
    Public Function App_Path() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Opens the payroll database from the [Database] keys of datafiles\payroll.ini: Datasource,
    ''' DatabaseName, UserID (blank means sa) and Authentication (WINDOWS means integrated security),
    ''' with the payroll program's login. False when the database cannot be opened.
    ''' </summary>
    Public Function SetConnection(ByRef rcncSQL As SqlConnection, ByVal vstrTaxYear As String) As Boolean
        Dim strConnection As String
        Try
            strConnection = "Server=" & GetINIValue("Datasource") & ";Database=" & GetINIValue("DatabaseName").Replace(".mdf", "")
            If GetINIValue("Authentication").ToUpper.Contains("WINDOWS") Then
                strConnection = strConnection & ";Integrated Security=SSPI"
            ElseIf GetINIValue("UserID") = "" Then
                strConnection = strConnection & ";Uid=sa;Pwd=YOUR_DB_PASSWORD"
            Else
                strConnection = strConnection & ";Uid=" & GetINIValue("UserID") & ";Pwd=YOUR_DB_PASSWORD"
            End If
            rcncSQL = New SqlConnection(strConnection)
            rcncSQL.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The value of the key in payroll.ini's [Database] section, or "" where it has none.
    ''' </summary>
    Private Function GetINIValue(ByVal vstrKey As String) As String
        Return If(New GalneRen.IniParser(App_Path() & "datafiles\payroll.ini").GetSetting("Database", vstrKey), "")
    End Function

    ''' <summary>
    ''' Gives the form the icon of the product variant, &lt;variant&gt;.ico in the program folder,
    ''' where the installation has one.
    ''' </summary>
    Public Sub DisplayFormIcon(ByVal rfrmCurrent As System.Windows.Forms.Form, ByVal vstrVariant As String)
        Dim strIconFile As String = App_Path() & vstrVariant & ".ico"
        If File.Exists(strIconFile) Then rfrmCurrent.Icon = New System.Drawing.Icon(strIconFile)
    End Sub

End Module
