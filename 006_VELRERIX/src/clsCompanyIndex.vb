' Wraps three Integer values for one record in get/set properties that store and return them
' unchanged. It can also be created through COM under the ProgId below.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports ADODB
Imports NORSAVELDA

<ProgId("clsCompanyIndex_NET.clsCompanyIndex")> Public Class clsCompanyIndex
    '---------------------------------------------------------------------------------------
    ' Module : clsCompanyIndex
    ' DateTime : 01/02/2013 15:22
    ' Purpose : Data class for table tblCompanyIndex
    '---------------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsCompanyIndex"

    ''' <summary>
    ''' These fields are 32-bit Integer despite the mlng prefix and default to 0, so an unset key
    ''' and a key of 0 look the same.
    ''' </summary>
    Private mlngPKCompanyIndex As Integer
    Private mlngFKCompany As Integer
    Private mlngCompanyIndex As Integer

    Property PKCompanyIndex() As Integer
        Get
            PKCompanyIndex = mlngPKCompanyIndex
        End Get
        Set(ByVal integerNewValue As Integer)
            mlngPKCompanyIndex = integerNewValue
        End Set
    End Property

    Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal integerNewValue As Integer)
            mlngFKCompany = integerNewValue
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted, and nothing here keeps the value unique across objects.
    ''' </summary>
    Property CompanyIndex() As Integer
        Get
            CompanyIndex = mlngCompanyIndex
        End Get
        Set(ByVal integerNewValue As Integer)
            mlngCompanyIndex = integerNewValue
        End Set
    End Property

End Class
