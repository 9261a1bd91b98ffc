''' <summary>
''' Holds six Integer values, each read and written straight through its own private field with no
''' checks or side effects, and each reading 0 until set. The ProgId attribute gives the name under
''' which the class is exposed to COM callers.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLoc_NET.clsReportDeptDivLoc")>
Public Class clsReportDeptDivLoc
	
	Const mstr_MODULE_NAME As String = "clsReportDeptDivLoc"

	''' <summary>
	''' These fields are Integer (32-bit) despite the mlng prefix, so they cannot hold values above
	''' 2,147,483,647, unlike the Long fields in clsReport.
	''' </summary>
	Private mlngPKReportDeptDivLoc As Integer
	Private mlngFKReport As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' The three level values are independent: setting one neither clears nor checks the others.
	''' </summary>
	Private mlngLevelCbo1 As Integer
	Private mlngLevelCbo2 As Integer
	Private mlngLevelCbo3 As Integer

	
    Public Property PKReportDeptDivLoc() As Integer
        Get
            PKReportDeptDivLoc = mlngPKReportDeptDivLoc
        End Get
        Set(ByVal lngValue As Integer)
            mlngPKReportDeptDivLoc = lngValue
        End Set
    End Property

    Public Property FKReport() As Integer
        Get
            FKReport = mlngFKReport
        End Get
        Set(ByVal lngValue As Integer)
            mlngFKReport = lngValue
        End Set
    End Property

    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngValue As Integer)
            mlngFKCompany = lngValue
        End Set
    End Property

    Public Property LevelCbo1() As Integer
        Get
            LevelCbo1 = mlngLevelCbo1
        End Get
        Set(ByVal lngValue As Integer)
            mlngLevelCbo1 = lngValue
        End Set
    End Property

    Public Property LevelCbo2() As Integer
        Get
            LevelCbo2 = mlngLevelCbo2
        End Get
        Set(ByVal lngValue As Integer)
            mlngLevelCbo2 = lngValue
        End Set
    End Property

    Public Property LevelCbo3() As Integer
        Get
            LevelCbo3 = mlngLevelCbo3
        End Get
        Set(ByVal lngValue As Integer)
            mlngLevelCbo3 = lngValue
        End Set
    End Property
End Class
