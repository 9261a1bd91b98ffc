' Builds parts of an RTI GovTalk XML document through MSXML2 DOM calls: car benefit entries under
' a Benefits element, an NI letters and values block under an Employment element, and a
' NoPaymentForPeriod flag under an EPS element. Car data starts from the pay car benefit rows for
' one pay key. Cash values come from the linked employee car row. Each car written is also
' recorded in the RTI log link table against the given RTI log key, and CarHasBeenAmended compares
' each car with its penultimate pay row to set the amendment flag. BenefitsExist runs the same pay
' query as CreateFPSCar, so it can tell ahead of time whether that loop will have any rows. Each
' method catches its own exceptions, shows them through DisplayErrorMessage and returns a value
' rather than rethrowing, so a failure can leave a partly built document behind.
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind
Imports DORVAVO.Datasets.Standard.dstRTILogToEmployeeCarBenefitInKind
Imports DORVAVO.Datasets.Standard.dstPayCarBenefitInKind
Imports GalneRen.Generic.Constants
Imports BRASAVEL
Imports DORVAVO


Partial Module modRTI

  ' *************************************
  ' Purpose:  Can this month have Benefits
  '           *True = 'Create Benefit line in RTI file
  '           *False = Don't create Benefit line in RTI file.
  ' Date:     10/03/2011
  ' *************************************
  Public Function BenefitsExist(ByVal vlngPKPay As Integer) As Boolean

    ' Starts False, so a lookup that throws makes the function answer that no benefits exist,
    ' after the error has been shown.
    Dim blnReturn As Boolean
    Dim clsPayCarBenefitInKind As New BRASAVEL.clsPayCarBenefitInKind

    ' A new typed table on each call, so the count reflects only the rows returned for this pay
    ' key.
    Dim dsPayCarBenefitInKind As New dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable

    Try

      'get data for FK Pay
      clsPayCarBenefitInKind.GetRowsByFKPay(vlngPKPay, dsPayCarBenefitInKind)

      'Is there a Row?
      If dsPayCarBenefitInKind.Rows.Count > 0 Then
        'Yes, then create FPS Benefit record.
        blnReturn = True
      Else
        blnReturn = False
      End If


    Catch ex As Exception
      ' Only errors whose source is the bare project name are relabelled with the module and
      ' method name; UCase makes that match case-insensitive. Errors with any other source keep
      ' it, and the exception is shown and swallowed, not rethrown.
      If UCase(Err.Source) = "NORSAVEL" Then
        Err.Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
      End If
      Call DisplayErrorMessage(Err)
    Finally

    End Try

    ' True exactly when at least one pay car benefit row exists for the key. No rows, or a caught
    ' failure, gives False.
    Return blnReturn

  End Function

  ' *************************************
  ' Purpose:  create FPS Benefit record
  ' Date:     10/03/2011
  ' *************************************
  Public Function CreateFPSCar( _
  ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
  ByRef rxeleBenefits As MSXML2.IXMLDOMElement, _
  ByVal vlngPKPay As Integer, _
  ByVal vlngPKRTILog As Integer) _
  As Object

    ' Starts True and is cleared only when a log row fails to save, so the result reports log
    ' persistence, not whether the XML was built.
    Dim blnReturn As Boolean = True
    Dim blnContinue As Boolean = False

    Dim dblCarCash As Double = 0
    Dim dblFuelCash As Double = 0

    Dim drEmployeeCarBenefitInKind As tblEmployeeCarBenefitInKindRow

    Dim drPayCarBenefitInKind As tblPayCarBenefitInKindRow
    Dim drRTILogToEmployeeCarBenefitInKind As tblRTILogToEmployeeCarBenefitInKindRow

    Dim clsEmployeeCarBenefitInKind As New BRASAVEL.clsEmployeeCarBenefitInKind
    Dim dsEmployeeCarBenefitInKind As New dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable

    Dim clsPayCarBenefitInKind As New BRASAVEL.clsPayCarBenefitInKind
    Dim dsPayCarBenefitInKind As New dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable

    Dim clsRTILogToEmployeeCarBenefitInKind As BRASAVEL.clsRTILogToEmployeeCarBenefitInKind
    Dim dsRTILogToEmployeeCarBenefitInKind As dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable
    Dim colMessages As List(Of clsBLLMessage)

    Dim lngPKRTILogToEmployeeCarBenefitInKind As Integer
    Dim strFuelType As String = ""
    ' One-based count of pay rows seen. It rises for every row, written or not, so only the first
    ' 15 rows in table order get a Car element and a log row. With 17 rows, rows 1 to 15 are
    ' written and rows 16 and 17 are counted and ignored.
    Dim CarCount As Integer = 1

    Dim eleCar As MSXML2.IXMLDOMElement = Nothing
    Dim xeleMake As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtMake As MSXML2.IXMLDOMText = Nothing
    Dim xtxtcashequivofcar As MSXML2.IXMLDOMText = Nothing
    Dim xeleCO2 As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtCO2 As MSXML2.IXMLDOMText = Nothing
    Dim txtFreeFuel As MSXML2.IXMLDOMText = Nothing
    Dim xeleFuel As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtFuel As MSXML2.IXMLDOMText = Nothing
    Dim xeleID As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtID As MSXML2.IXMLDOMText = Nothing
    Dim eleAmendment As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtAmendment As MSXML2.IXMLDOMText = Nothing
    Dim eleCarPrice As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtCarPrice As MSXML2.IXMLDOMText = Nothing
    Dim eleAvailTo As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtAvailTo As MSXML2.IXMLDOMText = Nothing
    Dim txtCashEquivalent As MSXML2.IXMLDOMText = Nothing
    Dim xeleCashEquivalent As MSXML2.IXMLDOMElement = Nothing
    Dim xeleCarAvailFrom As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtCarAvailFrom As MSXML2.IXMLDOMText = Nothing
    Dim eleWithdrawn As MSXML2.IXMLDOMElement = Nothing
    Dim txtWithdrawn As MSXML2.IXMLDOMText = Nothing
    Dim elefreefuel As MSXML2.IXMLDOMElement = Nothing
    Dim eleCashEquivalent As MSXML2.IXMLDOMElement = Nothing
    Dim txtCashEquivalentFuel As MSXML2.IXMLDOMText = Nothing
    Dim eleprovided As MSXML2.IXMLDOMElement = Nothing
    Dim txtprovided As MSXML2.IXMLDOMText = Nothing

    ' These log objects are created once and reused for every car in the loop; the table is
    ' cleared before each new log row is made.
    clsRTILogToEmployeeCarBenefitInKind = New BRASAVEL.clsRTILogToEmployeeCarBenefitInKind
    dsRTILogToEmployeeCarBenefitInKind = New dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable
    colMessages = New List(Of clsBLLMessage)

    Try

      'Get the Benefit data for the Pay
      dsPayCarBenefitInKind.Clear()
      ' Same query as BenefitsExist. Each returned row is one car for this pay and drives one pass
      ' of the loop below.
      clsPayCarBenefitInKind.GetRowsByFKPay(vlngPKPay, dsPayCarBenefitInKind)

      'Do we have Car Benefits
      If dsPayCarBenefitInKind.Rows.Count > 0 Then

        For Each drPayCarBenefitInKind In dsPayCarBenefitInKind.Rows

          'Get Employee Car details
          dsEmployeeCarBenefitInKind.Clear()
          dblCarCash = 0
          dblFuelCash = 0
          ' If no employee car row comes back, both cash values stay at zero for this car, yet the
          ' Car element is still written, with 0.00 in its CashEquiv.
          Call clsEmployeeCarBenefitInKind.GetEmployeeCarBenefitInKindRow(drPayCarBenefitInKind.lngFKEmployeeCarBenefitInKind, dsEmployeeCarBenefitInKind)

          'Do we have a Car?
          If dsEmployeeCarBenefitInKind.Rows.Count > 0 Then
            'Yes
            drEmployeeCarBenefitInKind = dsEmployeeCarBenefitInKind.Rows(0)

            '### Car Cash Equivalent ###
            dblCarCash = drEmployeeCarBenefitInKind.dblCashEquivalentOfCar
            ' Both cash values are read from the employee car row, not the pay row. They are
            ' declared outside the loop and reset to zero for each pay row.
            dblFuelCash = drEmployeeCarBenefitInKind.dblCashEquivalentOfFuel

          End If

          'Only the first 15 Cars
          If CarCount <= 15 Then


            ' The Car element is attached to Benefits before its children exist. If a later step
            ' throws, the partial Car stays in the document, and the exception ends the whole
            ' loop, so later cars are neither written nor logged.
            eleCar = rxdocGovTalk.createElement("Car")
            rxeleBenefits.appendChild(eleCar)

            '<Make></Make>*E*
            xeleMake = rxdocGovTalk.createElement("Make")
            xtxtMake = rxdocGovTalk.createTextNode(drPayCarBenefitInKind.strMakeAndModel)
            xeleMake.appendChild(xtxtMake)
            eleCar.appendChild(xeleMake)

            '<CO2></CO2>*E*
            xeleCO2 = rxdocGovTalk.createElement("CO2")
            ' A CO2 figure of exactly zero is written as the literal X rather than a number. Any
            ' other value reaches createTextNode through VB's implicit Double-to-String
            ' conversion.
            If drPayCarBenefitInKind.dblCO2Emissions = 0.0# Then
              xtxtCO2 = rxdocGovTalk.createTextNode("X")
            Else
              xtxtCO2 = rxdocGovTalk.createTextNode(drPayCarBenefitInKind.dblCO2Emissions)
            End If
            xeleCO2.appendChild(xtxtCO2)
            eleCar.appendChild(xeleCO2)

            Dim clsEnumConversion As New GalneRen.Payroll.EnumConversion.clsEnumConversion
            ' The fuel enum is turned into its constant string by the conversion class before
            ' truncation. Left on an empty string returns an empty string, so an empty constant
            ' gives an empty Fuel element rather than an error.
            Call clsEnumConversion.GetBenefitInKindFuelTypeConstantFromEnum(drPayCarBenefitInKind.lngenmFuelOrPowerType, strFuelType)
            'as only require 1st letter only (i.e P or D)
            strFuelType = Left(strFuelType, 1)
            '<fuel></fuel>*E*
            xeleFuel = rxdocGovTalk.createElement("Fuel")
            xtxtFuel = rxdocGovTalk.createTextNode(strFuelType)
            xeleFuel.appendChild(xtxtFuel)
            eleCar.appendChild(xeleFuel)

            '<ID></ID>*E*
            xeleID = rxdocGovTalk.createElement("ID")
            xtxtID = rxdocGovTalk.createTextNode(drPayCarBenefitInKind.strRegistrationNumber)
            xeleID.appendChild(xtxtID)
            eleCar.appendChild(xeleID)


            'If the Car details have been amended the flag within RTI is set.
            eleAmendment = rxdocGovTalk.createElement("Amendment")
            ' The answer is yes only when an earlier pay row for the same employee and
            ' registration exists and differs in one of the columns CarHasBeenAmended compares. A
            ' car's first appearance always gives no.
            If CarHasBeenAmended( _
            drPayCarBenefitInKind.lngFKEmployee, _
            drPayCarBenefitInKind.strRegistrationNumber, _
            vlngPKPay, drPayCarBenefitInKind) = True Then
              xtxtAmendment = rxdocGovTalk.createTextNode("yes")
            Else
              xtxtAmendment = rxdocGovTalk.createTextNode("no")
            End If
            eleAmendment.appendChild(xtxtAmendment)
            eleCar.appendChild(eleAmendment)

            '<price></price>*E*
            eleCarPrice = rxdocGovTalk.createElement("Price")
            ' The pattern has two fixed decimals and one mandatory integer digit. Read as a .NET
            ' custom numeric format, 21995.5 becomes 21995.50 and 0.4 becomes 0.40. The same
            ' pattern is used for every money value in this module.
            xtxtCarPrice = rxdocGovTalk.createTextNode(FormatString(drPayCarBenefitInKind.dblListPrice, "################0.00"))
            eleCarPrice.appendChild(xtxtCarPrice)
            eleCar.appendChild(eleCarPrice)

            '<AvailFrom></AvailFrom>*E*
            xeleCarAvailFrom = rxdocGovTalk.createElement("AvailFrom")
            ' AvailFrom is written for every car. Only AvailTo and the free fuel dates below are
            ' optional.
            xtxtCarAvailFrom = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(drPayCarBenefitInKind.dtmAvailableFrom))
            xeleCarAvailFrom.appendChild(xtxtCarAvailFrom)
            eleCar.appendChild(xeleCarAvailFrom)

            eleCashEquivalent = rxdocGovTalk.createElement("CashEquiv")
            ' The car CashEquiv is always written from dblCarCash. The pay row's own
            ' dblCashEquivalent column is not used here; it only takes part in the amendment
            ' comparison.
            txtCashEquivalent = rxdocGovTalk.createTextNode(FormatString(dblCarCash, "################0.00"))
            eleCashEquivalent.appendChild(txtCashEquivalent)
            eleCar.appendChild(eleCashEquivalent)

            'Car available to has been set
            If drPayCarBenefitInKind.dtmAvailableTo > DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then

              '<AvailTo></AvailTo>*C*
              eleAvailTo = rxdocGovTalk.createElement("AvailTo")
              ' AvailTo is emitted only when the date is later than the default column value,
              ' which the code treats as unset. A date equal to or earlier than that default adds
              ' no element.
              xtxtAvailTo = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(drPayCarBenefitInKind.dtmAvailableTo))
              eleAvailTo.appendChild(xtxtAvailTo)
              eleCar.appendChild(eleAvailTo)

            End If

            'Only add free fuel record if Fuel Cash Equivalent > 0
            If drPayCarBenefitInKind.dblFuelCashEquivalent > 0.0# Then

              ' Add free fuel details
              '<FreeFuel></FreeFuel>
              elefreefuel = rxdocGovTalk.createElement("FreeFuel")
              ' Whether FreeFuel appears depends on the pay row's fuel cash figure, but its
              ' CashEquiv text is the employee car row's fuel value, so the two can differ. A pay
              ' row with 0 omits the block even if the employee row holds 500.
              eleCar.appendChild(elefreefuel)

              'Only add Provided if > DEFAULT_VALUE
              If drPayCarBenefitInKind.dtmDateFreeFuelProvided > DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then

                '<Provided></Provided>*E*
                eleprovided = rxdocGovTalk.createElement("Provided")
                txtprovided = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(drPayCarBenefitInKind.dtmDateFreeFuelProvided))
                eleprovided.appendChild(txtprovided)
                elefreefuel.appendChild(eleprovided)

              End If

              '<CashEquiv></CashEquiv>*E*
              xeleCashEquivalent = rxdocGovTalk.createElement("CashEquiv")
              txtCashEquivalentFuel = rxdocGovTalk.createTextNode(FormatString(dblFuelCash, "################0.00"))
              xeleCashEquivalent.appendChild(txtCashEquivalentFuel)
              ' FreeFuel children go in a fixed order: Provided, CashEquiv, Withdrawn. The two
              ' dated children are optional under the same default-date test used for AvailTo.
              elefreefuel.appendChild(xeleCashEquivalent)

              'Only add Withdrawn if > DEFAULT_VALUE
              If drPayCarBenefitInKind.dtmDateFreeFuelWithdrawn > DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then

                '<Withdrawn></Withdrawn>*E*
                eleWithdrawn = rxdocGovTalk.createElement("Withdrawn")
                txtWithdrawn = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(drPayCarBenefitInKind.dtmDateFreeFuelWithdrawn))
                eleWithdrawn.appendChild(txtWithdrawn)
                elefreefuel.appendChild(eleWithdrawn)

              End If

            End If

            'only log up to 15 of the Benefits.

            dsRTILogToEmployeeCarBenefitInKind.Clear()

            ' Each car written gets one log row linking the RTI log key, the employee car key and
            ' the pay car key. A failed SaveRow only clears the result; the loop carries on, and
            ' colMessages collects messages across all saves.
            drRTILogToEmployeeCarBenefitInKind = dsRTILogToEmployeeCarBenefitInKind.NewRow
            With drRTILogToEmployeeCarBenefitInKind
              'Log to Log table
              .lngFKRTILog = vlngPKRTILog
              .lngFKEmployeeCarBenefitInKind = drPayCarBenefitInKind.lngFKEmployeeCarBenefitInKind

              .lngFKPayCarBenefitInKind = drPayCarBenefitInKind.lngPKPayCarBenefitInKind
            End With
            'Save
            If Not clsRTILogToEmployeeCarBenefitInKind.SaveRow(drRTILogToEmployeeCarBenefitInKind, lngPKRTILogToEmployeeCarBenefitInKind, colMessages) Then blnReturn = False

          End If

          'increment Car counter
          CarCount = CarCount + 1

        Next

      End If

    Catch ex As Exception

      ' A caught exception stops the loop early. Car elements already appended and log rows
      ' already saved stay in place.
      If UCase(Err.Source) = "NORSAVEL" Then
        Err.Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
      End If
      Call DisplayErrorMessage(Err)

    Finally
      ' The result is False if any SaveRow call failed. It stays True when the pay has no
      ' benefit rows, and it stays at its last value if an exception is caught.
      CreateFPSCar = blnReturn
    End Try

  End Function


  ' *************************************
  ' Purpose:  Determine if the current Car record has been amended
  ' Date:     20/10/2014
  ' *************************************
  Private Function CarHasBeenAmended(vlngPKEmployee As Integer, vstrRegistrationNumber As String, vlngPKPay As Integer, _
                                     vdrPayCarBenefitInKindCurrent As dstPayCarBenefitInKind.tblPayCarBenefitInKindRow) As Boolean
    'Compare the Current row with the penultimate row (for this employee and registration number)

    Dim blnReturn As Boolean = False
    ' Filled from the first row the penultimate-row lookup places in the table, and compared
    ' column by column with the current row.
    Dim drPayCarBenefitInKindPrevious As dstPayCarBenefitInKind.tblPayCarBenefitInKindRow
    Dim clsDynamicSQL As New BRASAVEL.clsDynamicSQL
    Dim dtbColumnData As New DataTable
    Dim strSQL As String = ""
    Dim clsPayCarBenefitInKind As New BRASAVEL.clsPayCarBenefitInKind

    Dim dsPayCarBenefitInKind As New dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable

    Try

      ' The lookup's Boolean return, not the table's row count, decides whether a previous row
      ' exists. When it returns True, Rows(0) is taken as the previous row.
      dsPayCarBenefitInKind.Clear()
      'get Penultimate row for employee and registration number
      If clsPayCarBenefitInKind.GetPayCarBenefitInKindPenultimateRowForEmployeeAndRegistrationNumber( _
            vlngPKEmployee, vstrRegistrationNumber, vlngPKPay, dsPayCarBenefitInKind) = False Then

        'If no rows then treat as unamended
        blnReturn = False

      Else

        'Got Previous row
        drPayCarBenefitInKindPrevious = dsPayCarBenefitInKind.Rows(0)

        'Compare only those columns that can change

        If CStr(vdrPayCarBenefitInKindCurrent.strMakeAndModel) <> CStr(drPayCarBenefitInKindPrevious.strMakeAndModel) Then blnReturn = True
        ' Each later test runs only while blnReturn is still False, so the first differing column
        ' settles the answer. Registration is not compared because it is part of the lookup key.
        ' Example: previous CO2 120, current 125, gives True.
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dblCO2Emissions <> drPayCarBenefitInKindPrevious.dblCO2Emissions Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.lngenmFuelOrPowerType <> drPayCarBenefitInKindPrevious.lngenmFuelOrPowerType Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dblListPrice <> drPayCarBenefitInKindPrevious.dblListPrice Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dtmAvailableFrom <> drPayCarBenefitInKindPrevious.dtmAvailableFrom Then blnReturn = True
        ' This compares the pay rows' own cash equivalents, not the employee car values that
        ' CreateFPSCar writes into CashEquiv.
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dblCashEquivalent <> drPayCarBenefitInKindPrevious.dblCashEquivalent Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dtmAvailableTo <> drPayCarBenefitInKindPrevious.dtmAvailableTo Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dtmDateFreeFuelProvided <> drPayCarBenefitInKindPrevious.dtmDateFreeFuelProvided Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dtmDateFreeFuelWithdrawn <> drPayCarBenefitInKindPrevious.dtmDateFreeFuelWithdrawn Then blnReturn = True
        If blnReturn = False And vdrPayCarBenefitInKindCurrent.dblFuelCashEquivalent <> drPayCarBenefitInKindPrevious.dblFuelCashEquivalent Then blnReturn = True

      End If

    Catch ex As Exception
      If UCase(Err.Source) = "NORSAVEL" Then
        Err.Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
      End If
      Call DisplayErrorMessage(Err)
    Finally

    End Try

    ' After a caught exception, whatever blnReturn held at that moment is returned. It is False if
    ' the lookup itself failed.
    Return blnReturn

  End Function

  ' *************************************
  ' Purpose:   Employment -> NIlettersAndValues
  ' *************************************
  Public Function CreateFPSEmploymentNILettersAndValuesSave( _
  ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
  ByRef xeleEmployment As MSXML2.IXMLDOMElement, _
  ByVal vstrNICodeLetter As String, _
  ByVal vstrSCON As String, _
  ByVal vdblPaySubjectToNIC As Double, _
  ByVal vdblGrossEarningsForNICsYTD As Double, _
  ByVal vdblAtLEL As Double, _
  ByVal vdblLELtoPT As Double, _
  ByVal vdblPTtoUAP As Double, _
  ByVal vdblUAPtoUEL As Double, _
  ByVal vdblPTtoUEL As Double, _
  ByVal vdblTotalEmpNIC As Double, _
  ByVal vdblTotalEmpNICYTD As Double, _
  ByVal vdblEmpeeContribns As Double, _
  ByVal vdblEmpeeContribnsYTD As Double) _
  As Boolean

    Dim eleNIlettersAndValues As MSXML2.IXMLDOMElement = Nothing
    Dim eleNIletter As MSXML2.IXMLDOMElement = Nothing
    Dim eleGrossEarningsForNICsInPd As MSXML2.IXMLDOMElement = Nothing
    Dim eleGrossEarningsForNICsYTD As MSXML2.IXMLDOMElement = Nothing
    Dim eleAtLELYTD As MSXML2.IXMLDOMElement = Nothing
    Dim eleLELtoPTYTD As MSXML2.IXMLDOMElement = Nothing
    Dim elePTtoUAPYTD As MSXML2.IXMLDOMElement = Nothing
    Dim eleUAPtoUELYTD As MSXML2.IXMLDOMElement = Nothing
    Dim elePTtoUELYTD As MSXML2.IXMLDOMElement = Nothing
    Dim eleTotalEmpNICInPd As MSXML2.IXMLDOMElement = Nothing
    Dim eleTotalEmpNICYTD As MSXML2.IXMLDOMElement = Nothing
    Dim eleEmpeeContribnsInPd As MSXML2.IXMLDOMElement = Nothing
    Dim eleEmpeeContribnsYTD As MSXML2.IXMLDOMElement = Nothing

    Dim xtxtNIletter As MSXML2.IXMLDOMText = Nothing
    Dim xtxtGrossEarningsForNICsInPd As MSXML2.IXMLDOMText = Nothing
    Dim xtxtGrossEarningsForNICsYTD As MSXML2.IXMLDOMText = Nothing
    Dim xtxtAtLELYTD As MSXML2.IXMLDOMText = Nothing
    Dim xtxtLELtoPTYTD As MSXML2.IXMLDOMText = Nothing
    Dim xtxtPTtoUELYTD As MSXML2.IXMLDOMText = Nothing
    Dim xtxtTotalEmpNICInPd As MSXML2.IXMLDOMText = Nothing
    Dim xtxtTotalEmpNICYTD As MSXML2.IXMLDOMText = Nothing
    Dim xtxtEmpeeContribnsInPd As MSXML2.IXMLDOMText = Nothing
    Dim xtxtEmpeeContribnsYTD As MSXML2.IXMLDOMText = Nothing

    Try

      '<NIlettersAndValues>
      eleNIlettersAndValues = rxdocGovTalk.createElement("NIlettersAndValues")
      ' The block is attached to the employment element before its children are built. If a later
      ' step throws, the partial block stays in the document.
      xeleEmployment.appendChild(eleNIlettersAndValues)

      '<NIletter></NIletter> C
      eleNIletter = rxdocGovTalk.createElement("NIletter")
      xtxtNIletter = rxdocGovTalk.createTextNode(vstrNICodeLetter)
      eleNIletter.appendChild(xtxtNIletter)
      eleNIlettersAndValues.appendChild(eleNIletter)

      '<GrossEarningsForNICsInPd></GrossEarningsForNICsInPd>
      eleGrossEarningsForNICsInPd = rxdocGovTalk.createElement("GrossEarningsForNICsInPd")
      ' The in-period gross earnings element is filled from vdblPaySubjectToNIC. Like every amount
      ' below, it is formatted with the two-decimal pattern.
      xtxtGrossEarningsForNICsInPd = rxdocGovTalk.createTextNode(FormatString(vdblPaySubjectToNIC, "################0.00"))
      eleGrossEarningsForNICsInPd.appendChild(xtxtGrossEarningsForNICsInPd)
      eleNIlettersAndValues.appendChild(eleGrossEarningsForNICsInPd)

      '<GrossEarningsForNICsYTD></GrossEarningsForNICsYTD>* E *
      eleGrossEarningsForNICsYTD = rxdocGovTalk.createElement("GrossEarningsForNICsYTD")
      xtxtGrossEarningsForNICsYTD = rxdocGovTalk.createTextNode(FormatString(vdblGrossEarningsForNICsYTD, "################0.00"))
      eleGrossEarningsForNICsYTD.appendChild(xtxtGrossEarningsForNICsYTD)
      eleNIlettersAndValues.appendChild(eleGrossEarningsForNICsYTD)

      '<AtLELYTD></AtLELYTD>*C*
      eleAtLELYTD = rxdocGovTalk.createElement("AtLELYTD")
      ' The values passed in are written as given into the YTD-named elements; the method does no
      ' accumulation of its own.
      xtxtAtLELYTD = rxdocGovTalk.createTextNode(FormatString(vdblAtLEL, "################0.00"))
      eleAtLELYTD.appendChild(xtxtAtLELYTD)
      eleNIlettersAndValues.appendChild(eleAtLELYTD)

      '<LELtoPTYTD></LELtoPTYTD>*C*
      eleLELtoPTYTD = rxdocGovTalk.createElement("LELtoPTYTD")
      xtxtLELtoPTYTD = rxdocGovTalk.createTextNode(FormatString(vdblLELtoPT, "################0.00"))
      eleLELtoPTYTD.appendChild(xtxtLELtoPTYTD)
      eleNIlettersAndValues.appendChild(eleLELtoPTYTD)

      '<PTtoUELYTD></PTtoUELYTD>*C*
      elePTtoUELYTD = rxdocGovTalk.createElement("PTtoUELYTD")
      xtxtPTtoUELYTD = rxdocGovTalk.createTextNode(FormatString(vdblPTtoUEL, "################0.00"))
      elePTtoUELYTD.appendChild(xtxtPTtoUELYTD)
      eleNIlettersAndValues.appendChild(elePTtoUELYTD)

      '<TotalEmpNICInPd>* E *
      eleTotalEmpNICInPd = rxdocGovTalk.createElement("TotalEmpNICInPd")
      xtxtTotalEmpNICInPd = rxdocGovTalk.createTextNode(FormatString(vdblTotalEmpNIC, "################0.00"))
      eleTotalEmpNICInPd.appendChild(xtxtTotalEmpNICInPd)
      eleNIlettersAndValues.appendChild(eleTotalEmpNICInPd)

      '<TotalEmpNICYTD>* E *
      eleTotalEmpNICYTD = rxdocGovTalk.createElement("TotalEmpNICYTD")
      xtxtTotalEmpNICYTD = rxdocGovTalk.createTextNode(FormatString(vdblTotalEmpNICYTD, "################0.00"))
      eleTotalEmpNICYTD.appendChild(xtxtTotalEmpNICYTD)
      eleNIlettersAndValues.appendChild(eleTotalEmpNICYTD)

      '<EmpeeContribnsInPd></EmpeeContribnsInPd>* E *
      eleEmpeeContribnsInPd = rxdocGovTalk.createElement("EmpeeContribnsInPd")
      xtxtEmpeeContribnsInPd = rxdocGovTalk.createTextNode(FormatString(vdblEmpeeContribns, "################0.00"))
      eleEmpeeContribnsInPd.appendChild(xtxtEmpeeContribnsInPd)
      eleNIlettersAndValues.appendChild(eleEmpeeContribnsInPd)

      '<EmpeeContribnsYTD></EmpeeContribnsYTD>*M*
      eleEmpeeContribnsYTD = rxdocGovTalk.createElement("EmpeeContribnsYTD")

      'NIC rate of 0% does not round up!!
      If vstrNICodeLetter <> "" AndAlso "XCW".IndexOf(vstrNICodeLetter) >= 0 Then
        ' NI letters X, C and W force the employee contributions YTD to 0.00 whatever the caller
        ' passed. The empty-string guard matters because IndexOf("") returns 0 and would match.
        ' IndexOf tests substrings case-sensitively, so "XC" matches and "c" does not. Example:
        ' letter C with 57.20 writes 0.00, and letter A writes 57.20. The in-period value is not
        ' touched.
        vdblEmpeeContribnsYTD = 0
      End If

      xtxtEmpeeContribnsYTD = rxdocGovTalk.createTextNode(FormatString(vdblEmpeeContribnsYTD, "################0.00"))
      eleEmpeeContribnsYTD.appendChild(xtxtEmpeeContribnsYTD)
      eleNIlettersAndValues.appendChild(eleEmpeeContribnsYTD)

    Catch ex As Exception
      If UCase(Err.Source) = "NORSAVEL" Then
        Err.Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
      End If
      Call DisplayErrorMessage(Err)
    Finally
      ' Set in Finally with no condition, so the function returns True even after an exception
      ' that left a partial block.
      CreateFPSEmploymentNILettersAndValuesSave = True
    End Try

  End Function

  ''' <summary>
  ''' Marks an EPS submission as having no payment for the period by appending NoPaymentForPeriod
  ''' with the text yes, after clearing two global indicators.
  ''' </summary>
  Public Function CreateNoPaymentForPeriod( _
  ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
  ByRef rxeleEPS As MSXML2.IXMLDOMElement, _
  ByVal vlngPKCompany As Integer) _
  As Boolean

    Dim blnReturn As Boolean = True

    Dim eleNoPaymentForPeriod As MSXML2.IXMLDOMElement = Nothing
    Dim xtxtNoPaymentForPeriod As MSXML2.IXMLDOMText = Nothing

    ' The two global indicators are reset before any DOM call, so they end up False even if
    ' building the element then fails.
    Try

      'Initialise the Employee Level Indicator
      gobjGlobalData.EmpAllIndOnlySet = False
      'Initialise the Apprentice Level Indicator
      gobjGlobalData.ApprenticeLevyOnlySet = False

      'create element
      eleNoPaymentForPeriod = rxdocGovTalk.createElement("NoPaymentForPeriod")
      xtxtNoPaymentForPeriod = rxdocGovTalk.createTextNode("yes")
      ' The element is attached only if a text node was created. blnReturn is never changed, so
      ' the result is True on every path, including after a caught exception.
      If xtxtNoPaymentForPeriod IsNot Nothing Then
        eleNoPaymentForPeriod.appendChild(xtxtNoPaymentForPeriod)
        'add element
        rxeleEPS.appendChild(eleNoPaymentForPeriod)
      End If

    Catch ex As Exception
      If UCase(Err.Source) = "NORSAVEL" Then
        Err.Source = "modRTI." & System.Reflection.MethodInfo.GetCurrentMethod.Name
      End If
      Call DisplayErrorMessage(Err)
    Finally

      CreateNoPaymentForPeriod = blnReturn

    End Try

  End Function


End Module
