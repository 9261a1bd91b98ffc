' Holds one error entry: a description, the name of the property it concerns, and an importance
' level. The clsTALMEVIKErrors collection creates these entries through its Add method.
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Each property is a plain get and set over its own private field, with no checks.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsQTACError_NET.clsQTACError")> Public Class clsTALMEVIKError

  Const mstr_MODULE_NAME As String = "clsTALMEVIKError"

  '***********************************************************************************
  ' Define the types of error which can be encountered and their enumerations
  '***********************************************************************************

  Enum qgErrorImportanceEnum
    ''' <summary>
    ''' Only two values exist: Critical = 0 and Warning = 1. Every alias except
    ''' qgErrorImportanceAdvisory equals Critical.
    ''' </summary>
    qgErrorImportanceCritical = 0
    qgErrorImportanceWarning = 1
    ' Other names that callers use for the members above.
    qgErrorImportanceError = qgErrorImportanceCritical
    qgeError = qgErrorImportanceCritical
    qgErrorImportanceHigh = qgErrorImportanceCritical
    qgErrorImportanceAdvisory = qgErrorImportanceWarning
    qgErrorImportanceMandatory = qgErrorImportanceCritical
    qgErrImpFatal = qgErrorImportanceCritical
    qgErrorImportanceFatal = qgErrorImportanceCritical
    qgErrorImportanceBlocking = qgErrorImportanceCritical
    qgErrImpError = qgErrorImportanceCritical
    qgImportanceSevere = qgErrorImportanceCritical
    TorteTecErrorImportanceError = qgErrorImportanceCritical
    qgEIError = qgErrorImportanceCritical
  End Enum

  '***********************************************************************************

  Private mstrErrorDescription As String
  ''' <summary>
  ''' Starts as Nothing, not "", until it is set.
  ''' </summary>
  Private mstrErrorPropertyName As String
  ''' <summary>
  ''' This field starts at 0, so a new error reads as qgErrorImportanceCritical until its importance
  ''' is set.
  ''' </summary>
  Private mlngErrorImportance As qgErrorImportanceEnum

  '***********************************************************************************
  'Read / Write Properties for QTAC Error Object
  '***********************************************************************************

  Public Property ErrorDescription() As String
    Get
      ErrorDescription = mstrErrorDescription
    End Get
    Set(vstrNewErrorDescription As String)
      mstrErrorDescription = vstrNewErrorDescription
    End Set
  End Property


  Public Property ErrorImportance() As qgErrorImportanceEnum
    Get
      ErrorImportance = mlngErrorImportance
    End Get
    Set(vstrNewErrorImportance As qgErrorImportanceEnum)
      mlngErrorImportance = vstrNewErrorImportance
    End Set
  End Property


  Public Property ErrorPropertyName() As String
    Get
      ErrorPropertyName = mstrErrorPropertyName
    End Get
    Set(vstrNewErrorPropertyName As String)
      mstrErrorPropertyName = vstrNewErrorPropertyName
    End Set
  End Property

End Class
