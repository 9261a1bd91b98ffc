' Stand-in for the ADODB COM library: the enums and constants that the suite names, with ADO's
' numbering.

Public Enum CursorLocationEnum
  adUseServer = 2
  adUseClient = 3
End Enum

Public Enum CursorTypeEnum
  adOpenUnspecified = -1
  adOpenForwardOnly = 0
  adOpenKeyset = 1
End Enum

Public Enum LockTypeEnum
  adLockUnspecified = -1
  adLockReadOnly = 1
  adLockPessimistic = 2
  adLockOptimistic = 3
  adLockBatchOptimistic = 4
End Enum

Public Enum CommandTypeEnum
  adCmdText = 1
  adCmdStoredProc = 4
  adCmdUnknown = 8
End Enum

''' <summary>The name one caller gives CommandTypeEnum.</summary>
Public Enum CommandTypeConstants
  adCmdText = 1
End Enum

Public Enum ParameterDirectionEnum
  adParamInput = 1
  adParamOutput = 2
End Enum

Public Enum DataTypeEnum
  adEmpty = 0
  adInteger = 3
  adDouble = 5
  adDate = 7
  adBoolean = 11
  adWChar = 130
  adVarChar = 200
End Enum

Public Enum ObjectStateEnum
  adStateClosed = 0
  adStateOpen = 1
End Enum

Public Enum StreamTypeEnum
  adTypeBinary = 1
  adTypeText = 2
End Enum

Public Enum StreamWriteEnum
  adWriteChar = 0
End Enum

Public Enum SaveOptionsEnum
  adSaveCreateNotExist = 1
  adSaveCreateOverWrite = 2
End Enum

''' <summary>ADO error numbers, under the name the suite uses.</summary>
Public Enum ErrorTypeEnum
  adErrInvalidArgument = 3001
  adErrNoCurrentRecord = 3021
  adErrItemNotFound = 3265
  adErrObjectClosed = 3704
  adErrFeatureNotAvailable = 3251
End Enum

''' <summary>
''' The constants that files importing only the ADODB namespace use bare, as ADO's type library
''' made them global. A file that also imports an enum type reaches that enum's member first.
''' </summary>
<HideModuleName()>
Public Module Constants
  Public Const adParamInput As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
  Public Const adInteger As DataTypeEnum = DataTypeEnum.adInteger
  Public Const adVarChar As DataTypeEnum = DataTypeEnum.adVarChar
  Public Const adBoolean As DataTypeEnum = DataTypeEnum.adBoolean
  Public Const adDouble As DataTypeEnum = DataTypeEnum.adDouble
  Public Const adDate As DataTypeEnum = DataTypeEnum.adDate
End Module
