Imports VELRERIX
Imports NORMEVEX
Imports System.IO
Imports NORSAVEL.clsOLDdatabase
Imports System.Security.Cryptography
Partial Module modMain

    Public Function SetApplicationTitle(ByVal vstrPINGroup3 As String) As Boolean
        ' -------------------------------------------------------------------------------------
        ' Name: SetApplicationTitle
        ' Abstract: Sets the application title corresponding to the PIN group 3
        ' -------------------------------------------------------------------------------------
        On Error GoTo Catch_Exception

        ' The PIN group is a string matched against numeric cases, so it is converted to a number
        ' for each test and a non-numeric value raises an error that is re-raised to the caller.
        ' Only the first matching case runs, and a PIN matching no case leaves the title
        ' unchanged.
        Select Case vstrPINGroup3
            Case 8802, 7802, 8803 ' particular PIN group 3 numbers
                gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Assistant" + " 2017-2018"
                gobjGlobalData.CurrentVariant.ApplicationTitle = gobjGlobalData.ApplicationTitle
                frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
            Case 8010, 8050, 8100, 8250, 8500, 8599, 8014, 8054, 8104, 8254, 8504, 8694, 8016, 8056, 8106, 8256, 8506, 8696, Right(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 3, Right(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 3, 8012, 8052, 8102, 8252, 8502, 8599, 8604, 8606
                Select Case gobjGlobalData.CurrentVariant.VariantType
                    Case 0 'VariantType.TALMEVIKVariant
                        gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Manager" + " 2017-2018"
                    Case 2 'VariantType.GalraliaVariant
                        gobjGlobalData.ApplicationTitle = "Galralia Payroll" + " 2017-2018"
                    Case 1 'VariantType.BusinessVariant
                        gobjGlobalData.ApplicationTitle = "Business Payroll" + " 2017-2018"
                    Case 3 'VariantType.PastelVariant
                        gobjGlobalData.ApplicationTitle = "Pastel Payroll" + " 2017-2018"
                    ' An unknown variant type falls back to the same title as variant 0.
                    Case Else
                        gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Manager" + " 2017-2018"
                End Select
                gobjGlobalData.CurrentVariant.ApplicationTitle = gobjGlobalData.ApplicationTitle
                frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
                ' Only this branch saves the variant back to the database. The other branches
                ' change the title only in memory.
                gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)

            Case 8699, 8666, 8605, 8601, 8625, 8650, 8610, 8603, 8607, 8612, 8627, 8652, 8602, 8699, 6666
                ' These numbers are specific to the bureau
                ' check for TALMEVIK DEV MSG folder
                If Directory.Exists(My.Application.Info.DirectoryPath + "\TALMEVIK DEV MSG") Then
                    ' The message appears only when a "TALMEVIK DEV MSG" folder exists beside the
                    ' executable.
                    MsgBox("Pin Number check4")
                End If
                SetApplicationCaptionForBureau()
            Case 8901, 8902, 8905, 8910, 8925, 8950, 8900, 8980, 8990, 8999, 8966, 8903, 8904, 8907, 8912, 8927, 8952, 8906, 8999, 8959, 8909, 8966 ' Specialist
                SetApplicationCaptionForSpecialist()
            Case 8005, 7005, 8007, 7007
                gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Manager" + " 2017-2018 Lite"
                gobjGlobalData.CurrentVariant.ApplicationTitle = "TALMEVIK Payroll Manager" + " 2017-2018 Lite"
                frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
        End Select

        ' This runs after the PIN selection, so the Lite demo title overrides whatever title the
        ' PIN chose.
        If gobjGlobalData.CurrentConfiguration.PayrollLiteDemo Then
            gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Manager" + " 2017-2018 Lite"
            gobjGlobalData.CurrentVariant.ApplicationTitle = "TALMEVIK Payroll Manager" + " 2017-2018 Lite"
            frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
        End If

        ' The result is only ever True. Any failure is re-raised instead of returning False.
        SetApplicationTitle = True

        Exit Function
Catch_Exception:
        With Err()
            ' Source is replaced only while it still holds the project default, so an error raised
            ' deeper keeps the name of the routine where it first occurred.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.SetApplicationTitle"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function NICodeRank(vstrNICode As String, Optional vblnAPP As Boolean = True) As Integer
        ' -------------------------------------------------------------------------------------
        ' Name: NICodeRank
        ' Abstract: Returns the rank of the NI Code passed in based on the priority of the code.
        'Inputs the NI code and returns the rank of a specific code depending on the priority
    
        ' Input Argument Descriptions:
        '                       vstrNICode - NI Code
        '                       vblnAPP - Absent P45 Pay presumed
        '                Return Value:
        '                       Integer indicating +ve rank for a specific NI Code
    
        ' -------------------------------------------------------------------------------------
        On Error GoTo Catch_Exception

        ' A lower number means a higher priority. Letters not listed, including an empty string,
        ' get the lowest priority, 9.
        Select Case vstrNICode
            Case "I"
                NICodeRank = 1
            Case "M", "H"
                NICodeRank = 2 'EN24x006
            Case "E"
                NICodeRank = 3 'EN24x006
            Case "B"
                NICodeRank = 4
            Case "D"
                NICodeRank = 5
            Case "A"
                NICodeRank = 6
            Case "C"
                NICodeRank = 7
            Case "J", "Z", "L", "K" ' 'Z' is new category letter designed to be exactly the same as a 'C' Category
                NICodeRank = 8
            Case Else
                NICodeRank = 9
        End Select

        Exit Function
Catch_Exception:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.NICodeRank"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function ValidContractedOutNICodes(vintTaxYear As Integer) As String
        ' Abstract: To return the list of 'Contracted-out' related NI Category codes based on the tax year.

        Dim strNicodes As String

        On Error GoTo Catch_Exception
        ' The two ranges meet at 2014/2015, so every year gets a list. For example, 2017 returns
        ' "A,B,C,J,X,M,J,Z" and 2014 returns "A,B,C,J,X".
        Select Case vintTaxYear
            Case Is > 2014
                strNicodes = "A,B,C,J,X,M,J,Z"   ' 'Z' is new category letter designed to be exactly the same as a 'C' Category
            Case Is < 2015
                strNicodes = "A,B,C,J,X"
        End Select

        ValidContractedOutNICodes = strNicodes

        Exit Function
Catch_Exception:

        'Allow caller handle the error.
        With Err()
            'Prevent re-processing
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.ValidContractedOutNICodes"
            'Allow caller to handle the error.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
