Option Strict Off
Option Explicit On


Imports ADODB

Partial Public Class clsQTACBL
    
    ''' <summary>
    ''' This copies every row of rst into a new clsEmployeeBFNIs, one clsEmployeeBFNI per row, in
    ''' recordset order. It returns True when at least one row was read.
    ''' </summary>
    Private Function CopyRstToCollForEmployeeBFNI(ByRef rst As Recordset, ByRef rcol As clsEmployeeBFNIs) As Boolean
        On Error GoTo CatchAnyError
        
        ' The collection is built locally and handed to rcol only once the loop has finished. If
        ' any error other than 3265 is raised, the caller's rcol keeps whatever it held before the
        ' call.
        Dim rcolInstance As New clsEmployeeBFNIs
        ' This first instance is only a placeholder. It is replaced by the record returned from
        ' Add on the first row.
        Dim rclsInstance As New clsEmployeeBFNI

        With rst
            ' For an empty recordset, BOF and EOF are both true, so no records are added and the
            ' function returns False. For example, three rows give three records and True, and rst
            ' is left at EOF.
            If Not .BOF Then
                ' MoveFirst ensures the rows before the current position are copied too. The
                ' caller's cursor is not restored afterwards.
                .MoveFirst()
                Do While (Not .EOF)
                    ' Add creates the record for this row, and the fields below are set on the
                    ' object it returns. The record is therefore in the collection even if a later
                    ' field fails and is skipped.
                    rclsInstance = rcolInstance.Add("")
                    
                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("lngPKEmployeeBFNI").Value) Then
                        ' A missing key is stored as -1 rather than 0, so it does not look like an
                        ' amount default.
                        rclsInstance.PKEmployeeBFNI = -1
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.PKEmployeeBFNI = .Fields("lngPKEmployeeBFNI").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        ' A missing employee reference is stored as -1, the same as the other
                        ' keys.
                        rclsInstance.FKEmployee = -1
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("lngFKLUNICode").Value) Then
                        ' A missing NI code reference is stored as -1, the same as the other keys.
                        rclsInstance.FKLUNICode = -1
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.FKLUNICode = .Fields("lngFKLUNICode").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNIGross").Value) Then
                        ' Missing amounts are stored as 0, so any total built from these records
                        ' counts them as nothing.
                        rclsInstance.NIGross = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NIGross = .Fields("dblNIGross").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNIEe").Value) Then
                        rclsInstance.NIEe = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NIEe = .Fields("dblNIEe").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNIEr").Value) Then
                        rclsInstance.NIEr = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NIEr = .Fields("dblNIEr").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNITotal").Value) Then
                        rclsInstance.NITotal = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NITotal = .Fields("dblNITotal").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNIEeRebate").Value) Then
                        rclsInstance.NIEeRebate = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NIEeRebate = .Fields("dblNIEeRebate").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNIErRebate").Value) Then
                        rclsInstance.NIErRebate = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NIErRebate = .Fields("dblNIErRebate").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblNIEarnings").Value) Then
                        rclsInstance.NIEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NIEarnings = .Fields("dblNIEarnings").Value
                    End If
                    
                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblLELToETEarnings").Value) Then
                        rclsInstance.LELToETEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.LELToETEarnings = .Fields("dblLELToETEarnings").Value
                    End If
                    
                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblETToUELEarnings").Value) Then
                        rclsInstance.ETToUELEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.ETToUELEarnings = .Fields("dblETToUELEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblAboveUEL").Value) Then
                        rclsInstance.AboveUEL = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.AboveUEL = .Fields("dblAboveUEL").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblUpToLELEarnings").Value) Then
                        rclsInstance.UpToLELEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.UpToLELEarnings = .Fields("dblUpToLELEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblLELToEeTEarnings").Value) Then
                        rclsInstance.LELToEeTEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.LELToEeTEarnings = .Fields("dblLELToEeTEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblEeTToErTEarnings").Value) Then
                        rclsInstance.EeTToErTEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.EeTToErTEarnings = .Fields("dblEeTToErTEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblErTToUELEarnings").Value) Then
                        rclsInstance.ErTToUELEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.ErTToUELEarnings = .Fields("dblErTToUELEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("lngNICodeOrder").Value) Then
                        ' The order value follows the key convention: it becomes -1 when missing,
                        ' not 0 like the amounts.
                        rclsInstance.NICodeOrder = -1
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.NICodeOrder = .Fields("lngNICodeOrder").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblET2UAP").Value) Then
                        rclsInstance.ET2UAP = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.ET2UAP = .Fields("dblET2UAP").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblUAP2UEL").Value) Then
                        rclsInstance.UAP2UEL = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.UAP2UEL = .Fields("dblUAP2UEL").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblLELToSecTEarnings").Value) Then
                        rclsInstance.LELToSecTEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.LELToSecTEarnings = .Fields("dblLELToSecTEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblSecTToPriTEarnings").Value) Then
                        rclsInstance.SecTToPriTEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.SecTToPriTEarnings = .Fields("dblSecTToPriTEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblPriTToUAPEarnings").Value) Then
                        rclsInstance.PriTToUAPEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.PriTToUAPEarnings = .Fields("dblPriTToUAPEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblLELToPriTEarnings").Value) Then
                        rclsInstance.LELToPriTEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.LELToPriTEarnings = .Fields("dblLELToPriTEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblPriTToSecTEarnings").Value) Then
                        rclsInstance.PriTToSecTEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.PriTToSecTEarnings = .Fields("dblPriTToSecTEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblSecTToUAPEarnings").Value) Then
                        rclsInstance.SecTToUAPEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.SecTToUAPEarnings = .Fields("dblSecTToUAPEarnings").Value
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsDBNull(.Fields("dblSecTToUELEarnings").Value) Then
                        rclsInstance.SecTToUELEarnings = 0
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object . Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        rclsInstance.SecTToUELEarnings = .Fields("dblSecTToUELEarnings").Value
                    End If

                    ' MoveNext must stay the last step of the loop body. Without it EOF is never
                    ' reached and the loop never ends.
                    .MoveNext()
                Loop

                rclsInstance = Nothing
                ' The return value only says whether rows existed. It does not say that every
                ' column was present, because missing columns are skipped without notice.
                CopyRstToCollForEmployeeBFNI = True
            Else
                ' The False result still leaves rcol set to an empty collection further down.
                CopyRstToCollForEmployeeBFNI = False
            End If
        End With

        ' This runs for an empty recordset as well, so rcol always receives a new collection when
        ' no error is raised. In that case the collection is empty and the return value is False.
        rcol = rcolInstance

        ' These release the local references once the collection has been handed to rcol. They are
        ' not reached when an error is re-raised.
        rclsInstance = Nothing
        rcolInstance = Nothing
        Exit Function

CatchAnyError:
        With Err()
            ' Error 3265 is ADO's "item cannot be found in the collection", which is raised when a
            ' named column is absent from the recordset. Resume Next carries on after the failing
            ' statement, so one missing column skips that field instead of ending the whole copy.
            ' Every other error goes on to be raised.
            If Err.Number = 3265 Then Resume Next
            ' The source is replaced only when it is the bare application title, and the
            ' comparison ignores case. An error that already carries a more specific source keeps
            ' it, so the caller still sees where the failure began.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForEmployeeBFNI"
            End If
            ' This re-raises the error with its original number and description. The only change
            ' is the source name.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    
End Class
