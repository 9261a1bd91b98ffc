''' <summary>
''' Shows one company's gender pay gap figures for a tax year on a results form. On load the form
''' applies its design and icon, then Initialise builds the tax year end date and calls Populate.
''' Populate asks ProduceGenderPayGapResultsForCompany to fetch employee rows through
''' BRASAVEL.clsGenderPayGap and turn them into a TelreNia calculation output. Populate then formats
''' each figure of that output to two decimals and writes it to the matching text box, grouped as
''' mean base pay, median base pay, bonus pay and the four quartiles. Errors at each level are
''' caught and shown through gobjMessage rather than rethrown.
''' </summary>
Public Class frmGenderPayGapResults

    ''' <summary>
    ''' Backing store for NewProperty; it holds Nothing until the setter runs.
    ''' </summary>
    Dim newPropertyValue As String


    Public Property NewProperty As String
        Get
            Return newPropertyValue
        End Get
        Set(ByVal value As String)
            newPropertyValue = value
        End Set
    End Property


    '------------------------------------------------------------------------
    ' Name:	Initialise
    '
    ' Type: Function
    '
    ' Purpose:	Sets up the form.
    '	
    ' Accepts:		n/a
    ' 
    ' Returns:	Boolean indicating success
    '------------------------------------------------------------------------

    Private Function Initialise() As Object

        'default to true
        Initialise = True

        ' The tax year end passed to Populate is 5 April at the end of the program's tax year, so
        ' this window shows that year for the current company.
        Try

            'set form icon
            DisplayFormIcon(Me)

            'Calculate and populate the results.
            Populate(CInt(gobjGlobalData.CurrentCompany.PKCompany), New Date(CInt(LeftString(gobjGlobalData.TaxYear, 4)) + 1, 4, 5))

        Catch objException As Exception

            'display error
            gobjMessage.DisplayExceptionError(objException)
        End Try
    End Function


    ''' <summary>
    ''' Fills the two ByRef outputs for one company and tax year end. The caller must pass objects
    ''' it has already created, because each is checked for Nothing before any work. They are
    ''' replaced only when at least one employee row comes back, so on an empty result the caller
    ''' keeps the objects it passed in.
    ''' </summary>
    Private Function ProduceGenderPayGapResultsForCompany(lngPKCompany As Integer, dtmEndOfTaxYear As Date, ByRef lsGenderPayGapDataOutput As List(Of TelreNia.GenderPayGapData.clsGenderPayGapDataOutput), ByRef objGenderPayGapCalculationOutput As TelreNia.GenderPayGapData.clsGenderPayGapCalculationOutput) As Boolean
        ' A key of zero passes this check; only negative keys are rejected. These guards sit
        ' outside the Try, so their exceptions go up to the caller's handler instead of being
        ' shown here.
        If lngPKCompany < 0 Then Throw New ArgumentNullException("Invalid integer")
        If lsGenderPayGapDataOutput Is Nothing Then Throw New ArgumentNullException("Invalid list")
        If objGenderPayGapCalculationOutput Is Nothing Then Throw New ArgumentNullException("Invalid object")

        'Assume success
        ProduceGenderPayGapResultsForCompany = True
        Dim objBL As New BRASAVEL.clsGenderPayGap
        Dim Response As New List(Of DORVAVO.Lists.StoredProcedure.GenderPayGapEmployee)
        Try
            ' Response is filled in place by this call rather than returned.
            objBL.GetRowsGenderPayGapEmployee(Response, lngPKCompany, dtmEndOfTaxYear)
            If Response.Count > 0 Then
                ' The calculation works on the converted list, so this conversion must come first;
                ' the new list also goes back to the caller through ByRef.
                lsGenderPayGapDataOutput = TelreNia.clsGenderPayGap.GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList(Response)
                objGenderPayGapCalculationOutput = TelreNia.clsGenderPayGapCalculation.GetAllGenderPayGapResultsForCompany(lsGenderPayGapDataOutput)
            End If
        Catch ex As Exception
            ' A failure in the fetch or either conversion is shown here, and the outputs keep
            ' whatever they held when it was thrown. For example, if only the second call fails,
            ' the caller gets the converted list but still has its original calculation object.
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds empty inputs, has them filled, then copies the calculated figures to the form. The
    ''' header label is set after the calculation call, so an exception from that call's guards
    ''' leaves the header and every text box untouched.
    ''' </summary>
    Private Function Populate(lngPKCompany As Integer, dtmEndOfTaxYear As Date) As Boolean

        'assume we succeed
        Populate = True

        Dim lsGenderPayGapDataOutput As New List(Of TelreNia.GenderPayGapData.clsGenderPayGapDataOutput)
        ' Created here because ProduceGenderPayGapResultsForCompany rejects Nothing; if the
        ' company has no employee rows, this fresh object is what gets displayed.
        Dim objGenderPayGapCalculationOutput As New TelreNia.GenderPayGapData.clsGenderPayGapCalculationOutput
        Try
            'Create the gender pay gap data output...
            ProduceGenderPayGapResultsForCompany(lngPKCompany, dtmEndOfTaxYear, lsGenderPayGapDataOutput, objGenderPayGapCalculationOutput)

            'Output each value...
            lblHeaderTitle.Text = gobjGlobalData.CurrentCompany.CompanyName
            With objGenderPayGapCalculationOutput
                '   Base pay (mean)
                Dim strMeanHourlyPayRateForWomen, strMeanHourlyPayRateForMen, strMeanGenderPayGapForHourlyPay As String

                ' The format gives at least one whole digit and exactly two decimals with no
                ' grouping separator. So 0.456 shows as 0.46, 7.5 as 7.50, 1234.5 as 1234.50 and
                ' -3.1 as -3.10.
                strMeanHourlyPayRateForWomen = .MeanHourlyPayRateForWomen.ToString("################0.00")
                strMeanHourlyPayRateForMen = .MeanHourlyPayRateForMen.ToString("################0.00")
                strMeanGenderPayGapForHourlyPay = .MeanGenderPayGapForHourlyPay.ToString("################0.00")

                txtBasePayMeanHourlyRateForWomen.Text = strMeanHourlyPayRateForWomen
                txtBasePayMeanHourlyRateForMen.Text = strMeanHourlyPayRateForMen
                txtBasePayMeanGenderPayGap.Text = strMeanGenderPayGapForHourlyPay

                '   Base pay (median)
                Dim strMedianHourlyPayRateForWomen, strMedianHourlyPayRateForMen, strMedianGenderPayGapForHourlyPay As String

                strMedianHourlyPayRateForWomen = .MedianHourlyPayRateForWomen.ToString("################0.00")
                strMedianHourlyPayRateForMen = .MedianHourlyPayRateForMen.ToString("################0.00")
                strMedianGenderPayGapForHourlyPay = .MedianGenderPayGapForHourlyPay.ToString("################0.00")

                txtBasePayMedianHourlyRateForWomen.Text = strMedianHourlyPayRateForWomen
                txtBasePayMedianHourlyRateForMen.Text = strMedianHourlyPayRateForMen
                txtBasePayMedianGenderPayGap.Text = strMedianGenderPayGapForHourlyPay

                '   Bonus pay

                Dim strProportionOfWomenReceivingBonusPayments, strProportionOfMenReceivingBonusPayments, strMeanBonusPayGenderPayGap, strMedianBonusPayGenderPayGap As String

                ' Proportions use the same two-decimal format as the pay figures, whatever scale
                ' the calculation output uses for them.
                strProportionOfWomenReceivingBonusPayments = .ProportionOfWomenReceivingBonusPayments.ToString("################0.00")
                strProportionOfMenReceivingBonusPayments = .ProportionOfMenReceivingBonusPayments.ToString("################0.00")
                strMeanBonusPayGenderPayGap = .MeanBonusPayGenderPayGap.ToString("################0.00")
                strMedianBonusPayGenderPayGap = .MedianBonusPayGenderPayGap.ToString("################0.00")

                txtBonusPayWomen.Text = strProportionOfWomenReceivingBonusPayments
                txtBonusPayMen.Text = strProportionOfMenReceivingBonusPayments
                txtBonusPayMean.Text = strMeanBonusPayGenderPayGap
                txtBonusPayMedian.Text = strMedianBonusPayGenderPayGap

                '   Quartiles
                Dim strQuartile1FemalePercentage, strQuartile1MalePercentage, strQuartile2FemalePercentage, strQuartile2MalePercentage, strQuartile3FemalePercentage,
                    strQuartile3MalePercentage, strQuartile4FemalePercentage, strQuartile4MalePercentage As String

                strQuartile1FemalePercentage = .Quartile1FemalePercentage.ToString("################0.00")
                strQuartile1MalePercentage = .Quartile1MalePercentage.ToString("################0.00")
                strQuartile2FemalePercentage = .Quartile2FemalePercentage.ToString("################0.00")
                strQuartile2MalePercentage = .Quartile2MalePercentage.ToString("################0.00")
                strQuartile3FemalePercentage = .Quartile3FemalePercentage.ToString("################0.00")
                strQuartile3MalePercentage = .Quartile3MalePercentage.ToString("################0.00")
                strQuartile4FemalePercentage = .Quartile4FemalePercentage.ToString("################0.00")
                strQuartile4MalePercentage = .Quartile4MalePercentage.ToString("################0.00")

                ' Each quartile has a women box and a men box, filled from the matching female and
                ' male percentage.
                txtQuartile1Women.Text = strQuartile1FemalePercentage
                txtQuartile1Men.Text = strQuartile1MalePercentage
                txtQuartile2Women.Text = strQuartile2FemalePercentage
                txtQuartile2Men.Text = strQuartile2MalePercentage
                txtQuartile3Women.Text = strQuartile3FemalePercentage
                txtQuartile3Men.Text = strQuartile3MalePercentage
                txtQuartile4Women.Text = strQuartile4FemalePercentage
                txtQuartile4Men.Text = strQuartile4MalePercentage


            End With
        Catch ex As Exception
            ' Shows the error and leaves any boxes not yet reached with their previous text.
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Function

    ''' <summary>
    ''' Design and icon are applied before Initialise fills the fields. The dirty handler, built
    ''' around pnlFooter, is set on the form only after that filling is done.
    ''' </summary>
    Private Sub frmGenderPayGapResults_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            'apply form design
            objDesign.SetFormDesign(Me)

            'set form icon
            DisplayFormIcon(Me)

            'Initialise form
            Initialise()

            'apply dirty handler
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            'display error
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Any error raised while closing is shown rather than passed on.
        Try

            'Close this form
            Me.Close()

        Catch ex As Exception
            'display error
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

End Class
