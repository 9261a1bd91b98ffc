' Binds object property values to ADODB Command parameters and reads query results back into a
' collection of portal setting objects. The three Append functions each add input parameters to a
' command the caller has already created, in a fixed order. They add parameters without naming
' placeholders, so the order of the Append calls must match the placeholder order in the command
' text. CopyRstToCollForPortalSetting walks a Recordset and turns Null columns into -1. Every
' function uses On Error GoTo and re-raises errors with the same number, first replacing the
' source with its own qualified name when the error came from this application.
Option Strict Off
Option Explicit On

Imports ADODB
Imports TALMEVIK1617DAEOY


Partial Public Class clsQTACBL


#Region "Private Methods"

    ''' <summary>
    ''' Adds four adInteger input parameters from the setting object. It returns True after the last
    ''' append and otherwise re-raises, so a caller never sees False. Size 0 is passed because
    ''' adInteger has a fixed length.
    ''' </summary>
    Private Function AppendPortalSettingQueryParams(ByRef rcmdTorteTec As Command, vobjPortalSetting As clsPortalSetting) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKAEContact:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjPortalSetting.FKAEContact))
            .Parameters.Append(.CreateParameter("lngFKCredential:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjPortalSetting.FKCredential))
            ' The two enum members are sent as plain integers, so the stored values are the enums'
            ' numeric values.
            .Parameters.Append(.CreateParameter("lngenmPortalSettingType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjPortalSetting.enmPortalSettingType))
            .Parameters.Append(.CreateParameter("lngenmPortalSettingStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjPortalSetting.enmPortalSettingStatus))
        End With

        ' Execution falls through into PROC_EXIT, which skips the error handler below.
        AppendPortalSettingQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            ' A source equal to the assembly name means the error arose in this assembly's own
            ' code. Renaming it to the method tells the caller which parameter builder failed,
            ' while errors from other components keep their source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendPortalSettingQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills a new clsPortalSettings from the recordset and hands it back through rcol. It returns
    ''' True when the recordset had rows and False when it was empty; rcol is replaced in both
    ''' cases.
    ''' </summary>
    Private Function CopyRstToCollForPortalSetting(ByRef rst As ADODB.Recordset, ByRef rcol As clsPortalSettings) As Boolean
        On Error GoTo PROC_ERR

        Dim lobjPortalSettings As clsPortalSettings
        Dim lobjPortalSetting As clsPortalSetting

        lobjPortalSettings = New clsPortalSettings
        lobjPortalSetting = New clsPortalSetting

        With rst
            ' An empty recordset has BOF set, so that case skips the loop and returns False.
            If Not .BOF Then
                ' MoveFirst rewinds the cursor, so every row is copied even if the caller left the
                ' cursor partway through.
                .MoveFirst()
                Do While Not .EOF
                    ' Each row gets a fresh object from Add, and the five fields below are filled
                    ' on that returned object.
                    lobjPortalSetting = lobjPortalSettings.Add("")
                    ' A Null column becomes -1 and does not raise an error. For example, a row
                    ' with lngFKCredential Null and lngFKAEContact 7 gives FKCredential = -1 and
                    ' FKAEContact = 7. CLng raises an overflow error for a value beyond the Long
                    ' range, and that error goes to PROC_ERR.
                    If IsDBNull(.Fields("lngPKPortalSetting").Value) Then
                        lobjPortalSetting.PKPortalSetting = -1
                    Else
                        lobjPortalSetting.PKPortalSetting = CLng(.Fields("lngPKPortalSetting").Value)
                    End If
                    If IsDBNull(.Fields("lngFKAEContact").Value) Then
                        lobjPortalSetting.FKAEContact = -1
                    Else
                        lobjPortalSetting.FKAEContact = CLng(.Fields("lngFKAEContact").Value)
                    End If
                    If IsDBNull(.Fields("lngFKCredential").Value) Then
                        lobjPortalSetting.FKCredential = -1
                    Else
                        lobjPortalSetting.FKCredential = CLng(.Fields("lngFKCredential").Value)
                    End If
                    If IsDBNull(.Fields("lngenmPortalSettingType").Value) Then
                        lobjPortalSetting.enmPortalSettingType = -1
                    Else
                        lobjPortalSetting.enmPortalSettingType = CLng(.Fields("lngenmPortalSettingType").Value)
                    End If
                    If IsDBNull(.Fields("lngenmPortalSettingStatus").Value) Then
                        lobjPortalSetting.enmPortalSettingStatus = -1
                    Else
                        lobjPortalSetting.enmPortalSettingStatus = CLng(.Fields("lngenmPortalSettingStatus").Value)
                    End If
                    ' Without MoveNext, EOF would never become true and the loop would not end.
                    .MoveNext()
                Loop
                lobjPortalSetting = Nothing
                CopyRstToCollForPortalSetting = True
            Else
                CopyRstToCollForPortalSetting = False
            End If
        End With

        ' This assignment sits outside the BOF test, so an empty recordset still leaves rcol
        ' holding an empty collection and not its previous contents.
        rcol = lobjPortalSettings

PROC_EXIT:
        lobjPortalSetting = Nothing
        lobjPortalSettings = Nothing
        Exit Function

PROC_ERR:
        With Err
            ' 3265 is ADO's item-not-found error, raised when a named field is missing from the
            ' recordset. Resume Next lets the copy carry on past the missing column instead of
            ' failing the whole read.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' Unlike the Append functions, this check compares against the application title and
            ' ignores case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPortalSetting"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the two adInteger input parameters that link a portal transaction to a portal update,
    ''' transaction first. It returns True or re-raises, in the same way as the other builders.
    ''' </summary>
    Private Function AppendLinkPortalTransactionToPortalUpdateQueryParams(ByRef rcmdTorteTec As Command, vobjLinkPortalTransactionToPortalUpdate As clsLinkPortalTransactionToPortalUpdate) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPortalTransaction:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjLinkPortalTransactionToPortalUpdate.FKPortalTransaction))
            .Parameters.Append(.CreateParameter("lngFKPortalUpdate:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjLinkPortalTransactionToPortalUpdate.FKPortalUpdate))
        End With

        AppendLinkPortalTransactionToPortalUpdateQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendLinkPortalTransactionToPortalUpdateQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds 26 input parameters from the employee object. Three are adInteger (FKEmployee,
    ''' FKLUNICode, NICodeOrder) and the other 23 are adDouble. Adding, removing or reordering a
    ''' line shifts every later value onto the wrong placeholder, so any change must be matched in
    ''' the query text.
    ''' </summary>
    Private Function AppendEmployeeBFNIQueryParams(ByRef rcmdTorteTec As Command, vobjEmployeeBFNI As clsEmployeeBFNI) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKLUNICode:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.FKLUNICode))
            ' Monetary and earnings amounts are sent as adDouble, so they carry floating-point
            ' precision and not a fixed decimal scale.
            .Parameters.Append(.CreateParameter("dblNIGross:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NIGross))
            .Parameters.Append(.CreateParameter("dblNIEe:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NIEe))
            .Parameters.Append(.CreateParameter("dblNIEr:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NIEr))
            .Parameters.Append(.CreateParameter("dblNITotal:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NITotal))
            .Parameters.Append(.CreateParameter("dblNIEeRebate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NIEeRebate))
            .Parameters.Append(.CreateParameter("dblNIErRebate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NIErRebate))
            .Parameters.Append(.CreateParameter("dblNIEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NIEarnings))
            .Parameters.Append(.CreateParameter("dblLELToETEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.LELToETEarnings))
            .Parameters.Append(.CreateParameter("dblETToUELEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.ETToUELEarnings))
            .Parameters.Append(.CreateParameter("dblAboveUEL:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.AboveUEL))
            .Parameters.Append(.CreateParameter("dblUpToLELEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.UpToLELEarnings))
            .Parameters.Append(.CreateParameter("dblLELToEeTEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.LELToEeTEarnings))
            .Parameters.Append(.CreateParameter("dblEeTToErTEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.EeTToErTEarnings))
            .Parameters.Append(.CreateParameter("dblErTToUELEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.ErTToUELEarnings))
            ' This is the only integer after the first two parameters. Its position among the
            ' doubles must stay exactly where the query expects it.
            .Parameters.Append(.CreateParameter("lngNICodeOrder:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.NICodeOrder))
            .Parameters.Append(.CreateParameter("dblET2UAP:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.ET2UAP))
            .Parameters.Append(.CreateParameter("dblUAP2UEL:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.UAP2UEL))
            .Parameters.Append(.CreateParameter("dblLELToSecTEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.LELToSecTEarnings))
            .Parameters.Append(.CreateParameter("dblSecTToPriTEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.SecTToPriTEarnings))
            .Parameters.Append(.CreateParameter("dblPriTToUAPEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.PriTToUAPEarnings))
            .Parameters.Append(.CreateParameter("dblLELToPriTEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.LELToPriTEarnings))
            .Parameters.Append(.CreateParameter("dblPriTToSecTEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.PriTToSecTEarnings))
            .Parameters.Append(.CreateParameter("dblSecTToUAPEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.SecTToUAPEarnings))
            .Parameters.Append(.CreateParameter("dblSecTToUELEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, vobjEmployeeBFNI.SecTToUELEarnings))
        End With

        ' True is reached only after all 26 appends succeed. A failure partway through leaves the
        ' parameters appended so far on the command before the error is re-raised.
        AppendEmployeeBFNIQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            ' The same source-renaming rule as the other builders applies, so the caller sees this
            ' method's name for errors raised in this assembly.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendEmployeeBFNIQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Class
