Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub ViewFBIResponses_ASuccessResponseShowsHMRCsMessage()
        ' A success response with correlation ID 1A2B3C and the message "Thank you for your submission".
        Dim frmResponses As New frmViewFBIResponses
        Dim strXML As String = "<GovTalkMessage xmlns=""http://www.govtalk.gov.uk/CM/envelope"">" &
            "<Header><MessageDetails><CorrelationID>1A2B3C</CorrelationID></MessageDetails></Header>" &
            "<GovTalkDetails></GovTalkDetails>" &
            "<Body><SuccessResponse><Message code=""0000"">Thank you for your submission</Message></SuccessResponse></Body>" &
            "</GovTalkMessage>"

        Assert.Equal("Correlation ID : 1A2B3C. " & vbCrLf & "Thank you for your submission",
            frmResponses.ReturnResponseError(strXML))
    End Sub

    <Fact>
    Public Sub VPLink_TheClearHistoryDateStartsAtToday()
        ' The link folder exists and the link is not locked; the screen opens today.
        gobjGlobalData.CurrentVariant.VPFileLocation = IO.Path.GetTempPath().TrimEnd(IO.Path.DirectorySeparatorChar)
        Dim frmLink As New frmVPLink

        Run(frmLink, "PopulateForm")
        Assert.Equal(Today, frmLink.dtpClearLink.Value.Date)
    End Sub

End Class
