Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub NICode_AManUnderPensionAgeWithTheMarriedWomansLetterBFailsTheCheck()
        ' A married man born 01/01/1980, NI letter B, checked on 06/04/2017.
        Dim lngNICodeIndex As Long = 0

        Dim blnPass As Boolean = NICodeValidation("B", True, 1, #1/1/1980#, lngNICodeIndex, #4/6/2017#)

        Assert.False(blnPass)
    End Sub

    <Fact>
    Public Sub HMRCRemittance_AnAmountWithThreeDecimalPlacesGivesItsPence()
        ' A worked-out amount of 1234.567; the field is 11 digits.
        Assert.Equal("00000123457", FormatAmountToStringIncludingPence(1234.567, 11))
    End Sub

    <Fact>
    Public Sub Postcode_AnOverseasTerritoryPostcodeIsValid()
        ' The Ascension Island postcode, typed as it is written.
        Assert.True(CheckPostcode("ASCN 1ZZ"))
    End Sub

End Class
