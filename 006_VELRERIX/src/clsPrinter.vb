' Holds one printer record as a primary key, a device name, a port and a default flag. Each
' property passes straight through to its private field, with no validation or link to any
' installed printer.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
''' <summary>
''' The ProgId attribute exposes the class to COM clients under a fixed name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPrinter_NET.clsPrinter")> Public Class clsPrinter

	Private Const mstr_MODULE_NAME As String = "clsPrinter"

	Private mlngPKPrinter As Integer
	Private mstrDeviceName As String
	Private mstrPort As String
	''' <summary>
	''' DefaultPrinter is only a stored flag, starting False; nothing here stops several records
	''' from having it set at once.
	''' </summary>
	Private mblnDefaultPrinter As Boolean

  Public Property PKPrinter() As Integer
    Get
      '*********************************************************************************************
      '* Property:     PKPrinter (Long)
      '* Description:  Primary key
      '*********************************************************************************************
      PKPrinter = mlngPKPrinter
    End Get
    Set(ByVal lngValue As Integer)
      mlngPKPrinter = lngValue

    End Set
  End Property

	''' <summary>
	''' The name and port strings start as Nothing and are stored verbatim.
	''' </summary>
	Public Property DeviceName() As String
		Get
			DeviceName = mstrDeviceName

		End Get
		Set(ByVal Value As String)
			mstrDeviceName = Value

		End Set
	End Property

	Public Property Port() As String
		Get
			Port = mstrPort

		End Get
		Set(ByVal Value As String)
			mstrPort = Value

		End Set
	End Property

	Public Property DefaultPrinter() As Boolean
		Get
			DefaultPrinter = mblnDefaultPrinter

		End Get
		Set(ByVal Value As Boolean)
			mblnDefaultPrinter = Value

		End Set
	End Property

End Class
