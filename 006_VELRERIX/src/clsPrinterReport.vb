' Holds one printer-to-report link with top and left margin offsets. Each property passes straight
' through to its private field, so nothing checks that FKPrinter or FKReport refer to existing
' records.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
''' <summary>
''' The ProgId attribute exposes the class to COM clients under a fixed name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPrinterReport_NET.clsPrinterReport")> Public Class clsPrinterReport

	Private Const mstr_MODULE_NAME As String = "clsPrinterReport"

	Private mlngPKPrinterReport As Integer
	Private mlngFKPrinter As Integer
	Private mlngFKReport As Integer
	''' <summary>
	''' The offsets are Doubles starting at 0, stored in whatever unit the caller uses; no range or
	''' unit is enforced here.
	''' </summary>
	Private mdblMarginOffsetTop As Double
	Private mdblMarginOffsetLeft As Double

	Public Property PKPrinterReport() As Integer
		Get
			PKPrinterReport = mlngPKPrinterReport

		End Get
		Set(ByVal Value As Integer)
			mlngPKPrinterReport = Value

		End Set
	End Property

	Public Property FKPrinter() As Integer
		Get
			FKPrinter = mlngFKPrinter

		End Get
		Set(ByVal Value As Integer)
			mlngFKPrinter = Value

		End Set
	End Property

	Public Property FKReport() As Integer
		Get
			FKReport = mlngFKReport

		End Get
		Set(ByVal Value As Integer)
			mlngFKReport = Value

		End Set
	End Property

	Public Property MarginOffsetTop() As Double
		Get
			MarginOffsetTop = mdblMarginOffsetTop

		End Get
		Set(ByVal Value As Double)
			mdblMarginOffsetTop = Value

		End Set
	End Property

	Public Property MarginOffsetLeft() As Double
		Get
			MarginOffsetLeft = mdblMarginOffsetLeft

		End Get
		Set(ByVal Value As Double)
			mdblMarginOffsetLeft = Value

		End Set
	End Property

End Class
