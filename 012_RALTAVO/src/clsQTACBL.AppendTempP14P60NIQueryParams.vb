' Fills an ADO command with one employee's year-end NI figures, read property by property from a
' clsTempP14P60NI object, so that a caller can run the command afterwards. The single method
' appends 88 input parameters in a fixed positional order. It does not open a connection, set the
' command text or execute anything. Besides the command's Parameters collection, the only state it
' changes is the object's string properties, which it sets to "" where they are Nothing. On
' failure it raises the error again, and sets the Source to the routine name only when the Source
' is still this assembly's name.
Imports TALMEVIK1617DAEOY
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends all 88 input parameters for one employee's year-end NI row to rcmdTorteTec. The order
    ''' is 4 header values, then 14 values for each of the four NI categories, then 28 band earnings
    ''' values. It returns True or raises an error; it never returns False.
    ''' </summary>
    Private Function AppendTempP14P60NIQueryParams _
        (ByRef rcmdTorteTec As ADODB.Command, _
        vobjTempP14P60NI As clsTempP14P60NI) _
        As Boolean

        ' Any failure jumps to Err_Trap, which raises the error again to the caller. Parameters
        ' appended before the failure stay on the command, so the caller should not run a command
        ' left half-filled by a failed call.
        On Error GoTo Err_Trap

        ' ADO's Command binds parameters in the order they are appended unless NamedParameters is
        ' set, so the names here are not used for matching. Inserting, removing or moving a
        ' parameter shifts every later position and must be matched in the query's parameter list.
        ' This method only appends, so calling it twice on one command adds a second full set.
        With rcmdTorteTec
            ' For fixed-length types such as adInteger, adDouble and adBoolean, ADO takes the size
            ' from the type, so 0 is passed as the size.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.FKEmployee))

            ' The company key is position 2, directly after the employee key. The three keys and
            ' the pay-mode flag make up the four header positions that come before any NI
            ' category.
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.FKCompany))

            ' The user key is position 3. Keys 1 to 3 are all adInteger, so swapping two of them
            ' here would raise no type error and would only bind the values to the wrong positions
            ' in the query.
            .Parameters.Append(.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.FKUser))

            ' QPayMode is position 4, the only Boolean in the list and the last header value.
            ' NICode1 follows at position 5.
            .Parameters.Append(.CreateParameter("blnQPayMode:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.QPayMode))

            ' A Nothing string is replaced with "" so the parameter always gets a string value.
            ' The blank is assigned to the property on vobjTempP14P60NI, so that property reads ""
            ' after this call.
            If vobjTempP14P60NI.NICode1 Is Nothing Then
                ' Only Nothing is replaced. A string that is already empty, or holds only spaces,
                ' is passed through as it stands. The same check-then-append pattern is used for
                ' all twelve string parameters in this method.
                vobjTempP14P60NI.NICode1 = ""
            End If
            ' A variable-length adVarChar parameter needs a nonzero size before Append. 35 is the
            ' most characters this parameter takes.
            .Parameters.Append(.CreateParameter("strNICode1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            35, vobjTempP14P60NI.NICode1))

            ' Each NI category repeats the same 14 values in this order: NI code, four earnings
            ' bands, employee and employer contributions, employee and employer rebates, employee
            ' and employer refunds, SCONCOMP, its suffix, and ECONSCONSelection. Category 1 fills
            ' positions 5 to 18.
            .Parameters.Append(.CreateParameter("dblSumOfdblUP2LELEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUP2LELEarn1))

            ' LEL2ETEarn1 lands at position 7. Because each category is 14 wide, the same field
            ' for category n sits at 7 + 14 × (n − 1), so for category 3 it is 7 + 28 = 35.
            .Parameters.Append(.CreateParameter("dblSumOfdblLEL2ETEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblLEL2ETEarn1))

            .Parameters.Append(.CreateParameter("dblSumOfdblET2UAPEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblET2UAPEarn1))

            .Parameters.Append(.CreateParameter("dblSumOfdblUAP2UELEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUAP2UELEarn1))

            ' The employee contribution for category 1 is position 10, after the NI code and the
            ' four band earnings. The employer figure follows at 11.
            .Parameters.Append(.CreateParameter("dblSumOfdblNIEE1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEE1))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIER1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIER1))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRebate1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRebate1))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRebate1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRebate1))

            ' Refunds come after rebates, at positions 14 (employee) and 15 (employer) for
            ' category 1. All four rebate and refund values are adDouble, so reordering them would
            ' bind them to the wrong slots without any error.
            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRefund1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRefund1))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRefund1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRefund1))

            ' This parameter takes at most 7 characters.
            If vobjTempP14P60NI.SCONCOMP1 Is Nothing Then
                vobjTempP14P60NI.SCONCOMP1 = ""
            End If
            ' SCONCOMP1 is position 16, the second string in the category. Each string is set to
            ' "" just before its own append, so an error on an earlier append leaves later string
            ' properties still Nothing.
            .Parameters.Append(.CreateParameter("strSCONCOMP1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            7, vobjTempP14P60NI.SCONCOMP1))

            ' The suffix is a single character, so the size is 1.
            If vobjTempP14P60NI.SCONCOMPSuffix1 Is Nothing Then
                vobjTempP14P60NI.SCONCOMPSuffix1 = ""
            End If
            .Parameters.Append(.CreateParameter("strSCONCOMPSuffix1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            1, vobjTempP14P60NI.SCONCOMPSuffix1))

            ' ECONSCONSelection1 closes category 1 at position 18. It is the only adInteger inside
            ' a category block, and the other ten numeric values in the block are adDouble.
            .Parameters.Append(.CreateParameter("lngECONSCONSelection1:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.ECONSCONSelection1))

            ' Category 2 starts at position 19 (4 header values + 14 for category 1) and runs to
            ' 32.
            If vobjTempP14P60NI.NICode2 Is Nothing Then
                vobjTempP14P60NI.NICode2 = ""
            End If
            ' NICode2 opens category 2 at position 19, which is 5 + 14. Every category starts with
            ' its NI code at 5 + 14 × (n − 1), giving 5, 19, 33 and 47.
            .Parameters.Append(.CreateParameter("strNICode2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            35, vobjTempP14P60NI.NICode2))

            .Parameters.Append(.CreateParameter("dblSumOfdblUP2LELEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUP2LELEarn2))

            .Parameters.Append(.CreateParameter("dblSumOfdblLEL2ETEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblLEL2ETEarn2))

            .Parameters.Append(.CreateParameter("dblSumOfdblET2UAPEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblET2UAPEarn2))

            .Parameters.Append(.CreateParameter("dblSumOfdblUAP2UELEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUAP2UELEarn2))

            ' NIEE2 is position 24: 19 is the NI code, 20 to 23 are the four bands, and the
            ' employee contribution comes next.
            .Parameters.Append(.CreateParameter("dblSumOfdblNIEE2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEE2))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIER2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIER2))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRebate2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRebate2))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRebate2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRebate2))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRefund2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRefund2))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRefund2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRefund2))

            ' SCONCOMP2 is position 30, the twelfth slot of category 2 (19 + 11).
            If vobjTempP14P60NI.SCONCOMP2 Is Nothing Then
                vobjTempP14P60NI.SCONCOMP2 = ""
            End If
            .Parameters.Append(.CreateParameter("strSCONCOMP2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            7, vobjTempP14P60NI.SCONCOMP2))

            If vobjTempP14P60NI.SCONCOMPSuffix2 Is Nothing Then
                vobjTempP14P60NI.SCONCOMPSuffix2 = ""
            End If
            ' The suffix at position 31 keeps size 1, as it does in every category.
            .Parameters.Append(.CreateParameter("strSCONCOMPSuffix2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            1, vobjTempP14P60NI.SCONCOMPSuffix2))

            ' Position 32 ends category 2. Nothing marks a boundary between categories in the
            ' list, so the query takes the next append as category 3's first value.
            .Parameters.Append(.CreateParameter("lngECONSCONSelection2:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.ECONSCONSelection2))

            ' Category 3 fills positions 33 to 46.
            If vobjTempP14P60NI.NICode3 Is Nothing Then
                vobjTempP14P60NI.NICode3 = ""
            End If
            ' NICode3 is position 33 and has size 35, like the other three NI codes.
            .Parameters.Append(.CreateParameter("strNICode3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            35, vobjTempP14P60NI.NICode3))

            .Parameters.Append(.CreateParameter("dblSumOfdblUP2LELEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUP2LELEarn3))

            .Parameters.Append(.CreateParameter("dblSumOfdblLEL2ETEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblLEL2ETEarn3))

            .Parameters.Append(.CreateParameter("dblSumOfdblET2UAPEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblET2UAPEarn3))

            .Parameters.Append(.CreateParameter("dblSumOfdblUAP2UELEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUAP2UELEarn3))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEE3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEE3))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIER3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIER3))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRebate3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRebate3))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRebate3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRebate3))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRefund3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRefund3))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRefund3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRefund3))

            ' SCONCOMP3 at position 44 (33 + 11) uses the same size of 7 as in categories 1, 2 and
            ' 4.
            If vobjTempP14P60NI.SCONCOMP3 Is Nothing Then
                vobjTempP14P60NI.SCONCOMP3 = ""
            End If
            .Parameters.Append(.CreateParameter("strSCONCOMP3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            7, vobjTempP14P60NI.SCONCOMP3))

            If vobjTempP14P60NI.SCONCOMPSuffix3 Is Nothing Then
                vobjTempP14P60NI.SCONCOMPSuffix3 = ""
            End If
            .Parameters.Append(.CreateParameter("strSCONCOMPSuffix3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            1, vobjTempP14P60NI.SCONCOMPSuffix3))

            ' Position 46 ends category 3.
            .Parameters.Append(.CreateParameter("lngECONSCONSelection3:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.ECONSCONSelection3))

            ' Category 4 fills positions 47 to 60.
            If vobjTempP14P60NI.NICode4 Is Nothing Then
                vobjTempP14P60NI.NICode4 = ""
            End If
            ' NICode4 at position 47 starts the last per-category block. The 13 appends after it
            ' bring the count to 60.
            .Parameters.Append(.CreateParameter("strNICode4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            35, vobjTempP14P60NI.NICode4))

            .Parameters.Append(.CreateParameter("dblSumOfdblUP2LELEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUP2LELEarn4))

            .Parameters.Append(.CreateParameter("dblSumOfdblLEL2ETEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblLEL2ETEarn4))

            .Parameters.Append(.CreateParameter("dblSumOfdblET2UAPEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblET2UAPEarn4))

            .Parameters.Append(.CreateParameter("dblSumOfdblUAP2UELEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblUAP2UELEarn4))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEE4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEE4))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIER4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIER4))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRebate4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRebate4))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRebate4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRebate4))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIEeRefund4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIEeRefund4))

            .Parameters.Append(.CreateParameter("dblSumOfdblNIErRefund4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SumOfdblNIErRefund4))

            ' SCONCOMP4 is position 58 (47 + 11).
            If vobjTempP14P60NI.SCONCOMP4 Is Nothing Then
                vobjTempP14P60NI.SCONCOMP4 = ""
            End If
            .Parameters.Append(.CreateParameter("strSCONCOMP4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            7, vobjTempP14P60NI.SCONCOMP4))

            If vobjTempP14P60NI.SCONCOMPSuffix4 Is Nothing Then
                vobjTempP14P60NI.SCONCOMPSuffix4 = ""
            End If
            .Parameters.Append(.CreateParameter("strSCONCOMPSuffix4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, _
                            1, vobjTempP14P60NI.SCONCOMPSuffix4))

            ' Position 60 is the last per-category value: 4 header values plus 4 × 14 = 60. Every
            ' parameter after this one is adDouble.
            .Parameters.Append(.CreateParameter("lngECONSCONSelection4:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.ECONSCONSelection4))

            ' From here the grouping changes. Each set of three bands is listed for categories 1
            ' to 4 in turn, not category by category. LELtoSecT, SecTtoPriT and PriTtoUAP take
            ' positions 61 to 72, with category n at 61 + 3 × (n − 1).
            .Parameters.Append(.CreateParameter("dblLELtoSecTearn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoSecTearn1))

            ' SecTtoPriTEarn1 is position 62, the middle of category 1's triple.
            .Parameters.Append(.CreateParameter("dblSecTtoPriTEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoPriTEarn1))

            .Parameters.Append(.CreateParameter("dblPriTtoUAPEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.PriTtoUAPEarn1))

            ' Category 2's triple starts at 61 + 3 × 1 = 64, so LELtoSecTearn2 is 64,
            ' SecTtoPriTEarn2 is 65 and PriTtoUAPEarn2 is 66.
            .Parameters.Append(.CreateParameter("dblLELtoSecTearn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoSecTearn2))

            .Parameters.Append(.CreateParameter("dblSecTtoPriTEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoPriTEarn2))

            .Parameters.Append(.CreateParameter("dblPriTtoUAPEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.PriTtoUAPEarn2))

            .Parameters.Append(.CreateParameter("dblLELtoSecTearn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoSecTearn3))

            .Parameters.Append(.CreateParameter("dblSecTtoPriTEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoPriTEarn3))

            .Parameters.Append(.CreateParameter("dblPriTtoUAPEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.PriTtoUAPEarn3))

            ' Category 4's triple starts at 61 + 3 × 3 = 70 and ends at 72.
            .Parameters.Append(.CreateParameter("dblLELtoSecTearn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoSecTearn4))

            .Parameters.Append(.CreateParameter("dblSecTtoPriTEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoPriTEarn4))

            .Parameters.Append(.CreateParameter("dblPriTtoUAPEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.PriTtoUAPEarn4))

            ' LELtoPriT, PriTtoSecT and SecTtoUAP for categories 1 to 4 take positions 73 to 84,
            ' laid out the same way as the previous group.
            .Parameters.Append(.CreateParameter("dblLELtoPriTearn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoPriTearn1))

            ' PriTtoSecTEarn1 is position 74. This group names the same thresholds as the previous
            ' one but in the order LEL, PriT, SecT, UAP instead of LEL, SecT, PriT, UAP. Both
            ' groups are all adDouble, so mixing them up raises no error and only binds the values
            ' to the wrong query positions.
            .Parameters.Append(.CreateParameter("dblPriTtoSecTEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                             0, vobjTempP14P60NI.PriTtoSecTEarn1))

            .Parameters.Append(.CreateParameter("dblSecTtoUAPEarn1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoUAPEarn1))

            .Parameters.Append(.CreateParameter("dblLELtoPriTearn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoPriTearn2))

            .Parameters.Append(.CreateParameter("dblPriTtoSecTEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                             0, vobjTempP14P60NI.PriTtoSecTEarn2))

            .Parameters.Append(.CreateParameter("dblSecTtoUAPEarn2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoUAPEarn2))

            .Parameters.Append(.CreateParameter("dblLELtoPriTearn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoPriTearn3))

            .Parameters.Append(.CreateParameter("dblPriTtoSecTEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                             0, vobjTempP14P60NI.PriTtoSecTEarn3))

            .Parameters.Append(.CreateParameter("dblSecTtoUAPEarn3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoUAPEarn3))

            ' LELtoPriTearn4 is 73 + 3 × 3 = 82, and its two partners follow at 83 and 84.
            .Parameters.Append(.CreateParameter("dblLELtoPriTearn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.LELtoPriTearn4))

            .Parameters.Append(.CreateParameter("dblPriTtoSecTEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                             0, vobjTempP14P60NI.PriTtoSecTEarn4))

            .Parameters.Append(.CreateParameter("dblSecTtoUAPEarn4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecTtoUAPEarn4))

            ' SecT2UEL for categories 1 to 4 comes last, at positions 85 to 88.
            .Parameters.Append(.CreateParameter("dblSecT2UEL1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                            0, vobjTempP14P60NI.SecT2UEL1))

            ' SecT2UEL2 is position 86. These four hold one value per category with no other band
            ' between them, so category n is at 84 + n.
            .Parameters.Append(.CreateParameter("dblSecT2UEL2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                              0, vobjTempP14P60NI.SecT2UEL2))

            .Parameters.Append(.CreateParameter("dblSecT2UEL3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                              0, vobjTempP14P60NI.SecT2UEL3))

            ' Position 88 is the last append, so the collection's Count rises by exactly 88 for
            ' each successful call on a command.
            .Parameters.Append(.CreateParameter("dblSecT2UEL4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, _
                              0, vobjTempP14P60NI.SecT2UEL4))

        End With

        ' True is reached only when all 88 appends succeed.
        AppendTempP14P60NIQueryParams = True

        ' Without this Exit Function, a successful run would fall through into Err_Trap and reach
        ' the Raise with no error pending.
        Exit Function

' An error raised here goes back to the caller, because an error inside an active handler is not
' caught by this routine again.
Err_Trap:

        ' At this point Err still describes the failure that sent control here, whether it came
        ' from CreateParameter, from Append or from reading a property of vobjTempP14P60NI.
        With Err
            ' Only errors whose Source is still this assembly's name get the routine name. Errors
            ' from ADO or the provider keep their own Source.
            If .Source = My.Application.Info.AssemblyName Then _
                .Source = "clsQTACBL.AppendTempP14P60NIQueryParams"
            ' The error number and description are passed on unchanged, so callers can still test
            ' Err.Number.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
