' Links an employee key to a department key with an allocation percentage and an index, as plain
' read/write properties. Instances are created through clsDepartmentCostings.Add and filled in by
' the caller.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsDepartmentCosting_NET.clsDepartmentCosting")> Public Class clsDepartmentCosting
	Private Const mstr_MODULE_NAME As String = "clsDepartmentCosting"
	
	Private mlngPKDepartmentCosting As Integer
    Public Property PKDepartmentCosting() As Integer
        Get
            PKDepartmentCosting = mlngPKDepartmentCosting
        End Get
        Set(ByVal Value As Integer)
            mlngPKDepartmentCosting = Value
        End Set
    End Property
    Private mlngFKEmployee As Integer
    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property
    Private mlngFKDepartment As Integer
    Public Property FKDepartment() As Integer
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal Value As Integer)
            mlngFKDepartment = Value
        End Set
    End Property
    ''' <summary>
    ''' Accepts any Double, with no range check and no rounding. Nothing here makes the percentages
    ''' stored for one employee add up to a total.
    ''' </summary>
    Private mdblAllocationPercentage As Double
    Public Property AllocationPercentage() As Double
        Get
            AllocationPercentage = mdblAllocationPercentage
        End Get
        Set(ByVal Value As Double)
            mdblAllocationPercentage = Value
        End Set
    End Property
    ''' <summary>
    ''' DepartmentIndex is kept separately from FKDepartment; setting one does not change the other.
    ''' </summary>
    Private mlngDepartmentIndex As Integer
    Public Property DepartmentIndex() As Integer
        Get
            DepartmentIndex = mlngDepartmentIndex
        End Get
        Set(ByVal Value As Integer)
            mlngDepartmentIndex = Value
        End Set
    End Property
End Class
