' Copies each row of an ADO recordset into a new clsAEContacts collection, one clsAEContact per
' row, with each named column mapped onto a property. Null number columns become -1 and null text
' columns become an empty string. The collection goes back through the ByRef argument, and the
' return value says whether the recordset had any rows. A missing column is skipped so the rest of
' the row still loads; any other error is raised again to the caller.
Option Strict Off
Option Explicit On

Partial Public Class clsQTACBL


    Private Function CopyRstToCollForAEContact(ByRef rst As ADODB.Recordset, _
                                        ByRef rcol As clsAEContacts) As Boolean
        ' Every error, including one from a single column read, jumps to PROC_ERR, which decides
        ' whether to carry on or raise.
        On Error GoTo PROC_ERR

        ' A new collection is built on each call, so rcol is replaced rather than appended to.
        Dim col As New clsAEContacts
        Dim obj As New clsAEContact

        With rst
            ' BOF is True for an empty recordset, so no rows means the loop is skipped and the
            ' result is False.
            If Not .BOF Then
                ' MoveFirst makes the copy start at the first row even if the caller left the
                ' cursor further on.
                .MoveFirst()
                Do While Not .EOF
                    ' Each row's values are written onto the object that col.Add returns.
                    obj = col.Add("")

                    ' A null key is stored as -1, so a row with a null lngPKAEContact gives
                    ' PKAEContact = -1 rather than an error.
                    If IsDBNull(.Fields("lngPKAEContact").Value) Then
                        obj.PKAEContact = -1
                    Else
                        obj.PKAEContact = .Fields("lngPKAEContact").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUTitle").Value) Then
                        obj.FKLUTitle = -1
                    Else
                        obj.FKLUTitle = .Fields("lngFKLUTitle").Value
                    End If

                    If IsDBNull(.Fields("lngContactType").Value) Then
                        obj.ContactType = -1
                    Else
                        obj.ContactType = .Fields("lngContactType").Value
                    End If

                    ' Null text is stored as "", so callers see an empty string, never DBNull.
                    If IsDBNull(.Fields("strSurname").Value) Then
                        obj.Surname = ""
                    Else
                        obj.Surname = .Fields("strSurname").Value
                    End If

                    If IsDBNull(.Fields("strForename").Value) Then
                        obj.Forename = ""
                    Else
                        obj.Forename = .Fields("strForename").Value
                    End If

                    If IsDBNull(.Fields("strEmail").Value) Then
                        obj.Email = ""
                    Else
                        obj.Email = .Fields("strEmail").Value
                    End If

                    If IsDBNull(.Fields("strTelephoneNumber").Value) Then
                        obj.TelephoneNumber = ""
                    Else
                        obj.TelephoneNumber = .Fields("strTelephoneNumber").Value
                    End If

                    If IsDBNull(.Fields("strCompanyName").Value) Then
                        obj.CompanyName = ""
                    Else
                        obj.CompanyName = .Fields("strCompanyName").Value
                    End If

                    If IsDBNull(.Fields("strAddress1").Value) Then
                        obj.Address1 = ""
                    Else
                        obj.Address1 = .Fields("strAddress1").Value
                    End If

                    If IsDBNull(.Fields("strAddress2").Value) Then
                        obj.Address2 = ""
                    Else
                        obj.Address2 = .Fields("strAddress2").Value
                    End If

                    If IsDBNull(.Fields("strAddress3").Value) Then
                        obj.Address3 = ""
                    Else
                        obj.Address3 = .Fields("strAddress3").Value
                    End If

                    If IsDBNull(.Fields("strAddress4").Value) Then
                        obj.Address4 = ""
                    Else
                        obj.Address4 = .Fields("strAddress4").Value
                    End If

                    If IsDBNull(.Fields("strPostcode").Value) Then
                        obj.Postcode = ""
                    Else
                        obj.Postcode = .Fields("strPostcode").Value
                    End If

                    If IsDBNull(.Fields("strCountry").Value) Then
                        obj.Country = ""
                    Else
                        obj.Country = .Fields("strCountry").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        obj.FKCompany = -1
                    Else
                        obj.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("lngWPKAEContact").Value) Then
                        obj.WPKAEContact = -1
                    Else
                        obj.WPKAEContact = .Fields("lngWPKAEContact").Value
                    End If

                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        obj.enmPortalRowStatus = -1
                    Else
                        obj.enmPortalRowStatus = .Fields("lngenmPortalRowStatus").Value
                    End If

                    ' Without MoveNext the loop would never reach EOF.
                    .MoveNext()
                Loop

                obj = Nothing
                CopyRstToCollForAEContact = True

            Else
                ' rcol still receives the empty collection at the assignment below.
                CopyRstToCollForAEContact = False
            End If
        End With

        ' Skipped if an error is raised before this point, leaving the caller's collection as it
        ' was.
        rcol = col
        obj = Nothing
        col = Nothing

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' ADO raises 3265 when a named field is not in the recordset; Resume Next goes on past the
        ' failed read.
        If Err.Number = 3265 Then
            'property does not exist - ignore and continue
            Resume Next
        End If
        ' The names are compared in upper case, so differences in letter case still match.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForAEContact"
        End If
        ' Raising again hands the error to the caller with its number and description kept.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


End Class
