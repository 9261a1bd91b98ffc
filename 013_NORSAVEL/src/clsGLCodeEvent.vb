' Turns the totals of one pay into TempGLCode entities, one row for each of the pay's elements,
' each carrying a general-ledger code built from company, department, division, location and event
' segments and a description looked up in the company's general ledger. BuildIndexes must run
' first: it numbers the fixed pay elements and the company's deductions, AEOs and payment methods
' into the Integer fields and parallel collections. The Build* helpers copy those numbers into
' GLTypeEvent, and BuildDeductions, BuildAEOs and BuildPayMethods search them. InsertTempGLCodes
' walks one company-totals row through a fixed sequence, refilling a single shared clsTempGLCode
' and inserting it after each element, while the Insert*RS methods handle the variable lists.
' UpdateTempGlCodes adds a further pay's figures onto entries already in a clsTempGLCodes
' collection, matching fixed elements by GLTypeEvent and list items by description, and inserts
' rows for items it cannot match.
Option Strict Off
Option Explicit On
Imports VELRERIX
Friend Class clsGLCodeEvent
	
	Private Const mstr_MODULE_NAME As String = "clsGLCodeEvent"
	
	''' <summary>
	''' The Integer fields of this block hold category indexes assigned by BuildIndexes, not money
	''' amounts. The Build* helpers copy them into GLTypeEvent, and UpdateTempGlCodes finds entries
	''' by comparing GLTypeEvent with them, so two fields sharing a value make those categories
	''' indistinguishable.
	''' </summary>
	Private mlngBasicPay As Integer
	''' <summary>
	''' Keys of the form "&lt;addition PK&gt;~&lt;department FK&gt;", for example "12~3", appended
	''' by BuildAdditionIndexes each time BuildAdditions runs; repeats are kept. It is Nothing until
	''' the first append.
	''' </summary>
	Private mcolAdditions As Collection
	Private mlngSickPay As Integer
	Private mlngMaternityPay As Integer
	Private mlngAdoptionPay As Integer
	Private mlngPaternityPay As Integer
	Private mlngBFRoundPay As Integer
	Private mlngTotalGrossPay As Integer
	Private mlngEEPension As Integer
	''' <summary>
	''' Deductions and DeductionPKs are filled together by BuildDeductionIndexes in the same order,
	''' so item i of Deductions is the index assigned to the deduction whose key is item i of
	''' DeductionPKs. Both are Nothing until a build finds at least one deduction.
	''' </summary>
	Private mcolDeductions As Collection
	Private mcolDeductionPKs As Collection
	''' <summary>
	''' Parallel pair like the deduction collections: AEOs holds the assigned indexes and AEOPKs the
	''' matching lookup keys, both set by BuildAEOIndexes.
	''' </summary>
	Private mcolAEOs As Collection
	Private mcolAEOPKs As Collection
	Private mlngCFRound As Integer
	Private mlngSLoan As Integer
	Private mlngTax As Integer
	Private mlngNetEENI As Integer
	Private mlngTotalDeductions As Integer
	Private mlngERPension As Integer
	Private mlngNetNIER As Integer
	Private mlngTaxCredits As Integer
	''' <summary>
	''' Parallel pair set by BuildPayMethodIndexes: PayMeth holds the assigned indexes and
	''' PayMethPKs the matching payment-method keys. BuildPayMethods finds a key's position in
	''' PayMethPKs and reads the index at the same position.
	''' </summary>
	Private mcolPayMeth As Collection
	Private mcolPayMethPKs As Collection
	Private mlngNetPay As Integer
	Private mlngHolidaysTaken As Integer
	
	''' <summary>
	''' Replaced with an empty collection by InitialiseGLCodes and read or swapped through the
	''' GLCodes property.
	''' </summary>
	Private mcolGLCodes As Collection
	
	Private mblnSage50Export As Boolean
	
	''' <summary>
	''' Discards any previous GLCodes contents by assigning a new empty collection.
	''' </summary>
	Public Function InitialiseGLCodes() As Boolean
		
		mcolGLCodes = New Collection
		
	End Function
	
	Public Property GLCodes() As Collection
		Get
			GLCodes = mcolGLCodes
		End Get
		Set(ByVal Value As Collection)
			mcolGLCodes = Value
		End Set
	End Property
	
	Public Property TotalDeductions() As Integer
		Get
			TotalDeductions = mlngTotalDeductions
		End Get
		Set(ByVal Value As Integer)
			mlngTotalDeductions = Value
		End Set
	End Property
	
	Public Property TotalGrossPay() As Integer
		Get
			TotalGrossPay = mlngTotalGrossPay
		End Get
		Set(ByVal Value As Integer)
			mlngTotalGrossPay = Value
		End Set
	End Property
	
	Public Property NetPay() As Integer
		Get
			NetPay = mlngNetPay
		End Get
		Set(ByVal Value As Integer)
			mlngNetPay = Value
		End Set
	End Property
	
	Public Property HolidaysTaken() As Integer
		Get
			HolidaysTaken = mlngHolidaysTaken
		End Get
		Set(ByVal Value As Integer)
			mlngHolidaysTaken = Value
		End Set
	End Property
	
	Public Property PayMethPKs() As Collection
		Get
			PayMethPKs = mcolPayMethPKs
		End Get
		Set(ByVal Value As Collection)
			mcolPayMethPKs = Value
		End Set
	End Property
	
	Public Property PayMeth() As Collection
		Get
			PayMeth = mcolPayMeth
		End Get
		Set(ByVal Value As Collection)
			mcolPayMeth = Value
		End Set
	End Property
	
	Public Property TaxCredits() As Integer
		Get
			TaxCredits = mlngTaxCredits
		End Get
		Set(ByVal Value As Integer)
			mlngTaxCredits = Value
		End Set
	End Property
	
	''' <summary>
	''' BuildIndexes sets NetNIER equal to NetEENI, so a lookup by either index lands on the same
	''' TempGLCode entry.
	''' </summary>
	Public Property NetNIER() As Integer
		Get
			NetNIER = mlngNetNIER
		End Get
		Set(ByVal Value As Integer)
			mlngNetNIER = Value
		End Set
	End Property
	
	Public Property ERPension() As Integer
		Get
			ERPension = mlngERPension
		End Get
		Set(ByVal Value As Integer)
			mlngERPension = Value
		End Set
	End Property
	
	Public Property NetEENI() As Integer
		Get
			NetEENI = mlngNetEENI
		End Get
		Set(ByVal Value As Integer)
			mlngNetEENI = Value
		End Set
	End Property
	
	Public Property Tax() As Integer
		Get
			Tax = mlngTax
		End Get
		Set(ByVal Value As Integer)
			mlngTax = Value
		End Set
	End Property
	
	Public Property SLoan() As Integer
		Get
			SLoan = mlngSLoan
		End Get
		Set(ByVal Value As Integer)
			mlngSLoan = Value
		End Set
	End Property
	
	Public Property CFRound() As Integer
		Get
			CFRound = mlngCFRound
		End Get
		Set(ByVal Value As Integer)
			mlngCFRound = Value
		End Set
	End Property
	
	Public Property AEOPKs() As Collection
		Get
			AEOPKs = mcolAEOPKs
		End Get
		Set(ByVal Value As Collection)
			mcolAEOPKs = Value
		End Set
	End Property
	
	Public Property AEOs() As Collection
		Get
			AEOs = mcolAEOs
		End Get
		Set(ByVal Value As Collection)
			mcolAEOs = Value
		End Set
	End Property
	
	Public Property DeductionPKs() As Collection
		Get
			DeductionPKs = mcolDeductionPKs
		End Get
		Set(ByVal Value As Collection)
			mcolDeductionPKs = Value
		End Set
	End Property
	
	Public Property Deductions() As Collection
		Get
			Deductions = mcolDeductions
		End Get
		Set(ByVal Value As Collection)
			mcolDeductions = Value
		End Set
	End Property
	
	Public Property EEPension() As Integer
		Get
			EEPension = mlngEEPension
		End Get
		Set(ByVal Value As Integer)
			mlngEEPension = Value
		End Set
	End Property
	
	Public Property BFRoundPay() As Integer
		Get
			BFRoundPay = mlngBFRoundPay
		End Get
		Set(ByVal Value As Integer)
			mlngBFRoundPay = Value
		End Set
	End Property
	
	Public Property PaternityPay() As Integer
		Get
			PaternityPay = mlngPaternityPay
		End Get
		Set(ByVal Value As Integer)
			mlngPaternityPay = Value
		End Set
	End Property
	
	Public Property AdoptionPay() As Integer
		Get
			AdoptionPay = mlngAdoptionPay
		End Get
		Set(ByVal Value As Integer)
			mlngAdoptionPay = Value
		End Set
	End Property
	
	Public Property MaternityPay() As Integer
		Get
			MaternityPay = mlngMaternityPay
		End Get
		Set(ByVal Value As Integer)
			mlngMaternityPay = Value
		End Set
	End Property
	
	Public Property SickPay() As Integer
		Get
			SickPay = mlngSickPay
		End Get
		Set(ByVal Value As Integer)
			mlngSickPay = Value
		End Set
	End Property
	
	Public Property BasicPay() As Integer
		Get
			BasicPay = mlngBasicPay
		End Get
		Set(ByVal Value As Integer)
			mlngBasicPay = Value
		End Set
	End Property
	
	Public Property Additions() As Collection
		Get
			Additions = mcolAdditions
		End Get
		Set(ByVal Value As Collection)
			mcolAdditions = Value
		End Set
	End Property
	
	''' <summary>
	''' Numbers every pay category in one running sequence and stores the numbers in the index
	''' fields and collections. The counter is passed by reference into the three list builders.
	''' Each list therefore takes the numbers after the fixed block before it, and pushes the later
	''' fixed indexes up by its own length. vlngCompanyPK narrows only the deduction list; AEOs and
	''' payment methods are read from their lookups as a whole.
	''' </summary>
	Public Function BuildIndexes(ByVal vlngCompanyPK As Integer) As Boolean
		On Error GoTo ErrLabel
		
		
		Dim lngIndexCount As Integer
		
		
		' Worked example with two deductions, one AEO and three payment methods: BasicPay 1
		' through EEPension 8, deductions 9 and 10, AEO 11, CFRound 12 through TaxCredits 17,
		' payment methods 18 to 20, NetPay 21, ERPension 22 and HolidaysTaken 24.
		lngIndexCount = 1
		Me.BasicPay = lngIndexCount
		Me.SickPay = lngIndexCount + 1
		Me.MaternityPay = lngIndexCount + 2
		Me.AdoptionPay = lngIndexCount + 3
		Me.PaternityPay = lngIndexCount + 4
		Me.BFRoundPay = lngIndexCount + 5
		Me.TotalGrossPay = lngIndexCount + 6
		Me.EEPension = lngIndexCount + 7
		
		' Moves the counter onto the last fixed index, 8, so the first deduction gets 9.
		lngIndexCount = lngIndexCount + 7
		
		
		' Order matters: deductions are numbered before AEOs, and both must finish before the
		' indexes after them are computed from the updated counter. If a builder's error handler
		' runs, the counter keeps whatever value it had reached.
		Call BuildDeductionIndexes(vlngCompanyPK, lngIndexCount)
		Call BuildAEOIndexes(vlngCompanyPK, lngIndexCount)
		
		' These six fixed indexes follow directly after the last deduction or AEO index.
		Me.CFRound = lngIndexCount + 1
		Me.SLoan = lngIndexCount + 2
		Me.Tax = lngIndexCount + 3
		Me.NetEENI = lngIndexCount + 4
		Me.TotalDeductions = lngIndexCount + 5
		Me.TaxCredits = lngIndexCount + 6
		
		' Advances past TaxCredits so the payment methods start one above it.
		lngIndexCount = lngIndexCount + 6
		Call BuildPayMethodIndexes(vlngCompanyPK, lngIndexCount)
		
		Me.NetPay = lngIndexCount + 1
		Me.ERPension = lngIndexCount + 2
		' NetNIER reuses the NetEENI index instead of taking lngIndexCount + 3, which leaves that
		' number unassigned. In UpdateTempGlCodes the NetNIER loop therefore finds the same first
		' entry as the NetEENI loop.
		Me.NetNIER = Me.NetEENI
		Me.HolidaysTaken = lngIndexCount + 4
		
		
		Exit Function
		
		
ErrLabel: 
		' Only a source still equal to NORSAVEL, in any case, is replaced. The innermost method
		' that traps an error therefore names itself, and outer handlers that re-raise leave that
		' name alone.
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildIndexes"
		End If
		
		' The index builders report errors through DisplayErrorMessage instead of re-raising. The
		' caller carries on after the message with whatever indexes were set before the failure.
		Call DisplayErrorMessage(Err)
		
	End Function
	
	''' <summary>
	''' Appends one key to Additions, creating the collection on first use. BuildAdditions calls it
	''' for every addition row it builds, so the collection grows by one per row, including repeats
	''' of a key it already holds. BuildAdditions checks for a key's presence on later rows.
	''' </summary>
	Public Function BuildAdditionIndexes(ByVal strAdditionDept As String) As Boolean
		
		On Error GoTo ErrLabel
		
		If Additions Is Nothing Then
			Me.Additions = New Collection
		End If
		
		Call Me.Additions.Add(strAdditionDept)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildAdditionIndexes"
		End If
		
		Call DisplayErrorMessage(Err)
		
	End Function
	
	''' <summary>
	''' Loads the company's deductions and numbers them consecutively after rlngIndexCount, which is
	''' advanced in place so the caller continues from the last number used. Example: entering with
	''' 8 and two deductions, the deductions get 9 and 10, and the caller sees 10.
	''' </summary>
	Public Function BuildDeductionIndexes(ByVal vlngPKCompany As Integer, ByRef rlngIndexCount As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		
		Dim colDeductionIndexes As Collection
		colDeductionIndexes = New Collection
		
		Dim colDeductionPKs As Collection
		colDeductionPKs = New Collection
		
		Dim objAdditionDeductions As clsAdditionDeductions
		objAdditionDeductions = New clsAdditionDeductions
		
		Dim objAdditionDeduction As clsAdditionDeduction
		
		
		' The select's result becomes the return value, but the loop below runs over whatever the
		' collection holds either way.
		BuildDeductionIndexes = gobjVELRERIX.TorteTecSelectDeductionsForCompany(vlngPKCompany, objAdditionDeductions)
		
		
		For Each objAdditionDeduction In objAdditionDeductions.CollectionObj
			rlngIndexCount = rlngIndexCount + 1
			
			colDeductionPKs.Add(objAdditionDeduction.PKAdditionDeduction)
			
			colDeductionIndexes.Add(rlngIndexCount)
			
		Next objAdditionDeduction
		
		' The collections are replaced only when deductions were found; with none, they keep their
		' earlier contents. BuildDeductions reads Deductions.Count, so it needs a build that found
		' at least one deduction.
		If objAdditionDeductions.Count > 0 Then
			Me.Deductions = colDeductionIndexes
			Me.DeductionPKs = colDeductionPKs
		End If
		
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildDeductionIndexes"
		End If
		
		Call DisplayErrorMessage(Err)
		
	End Function
	
	''' <summary>
	''' Numbers every entry of the LUPaymentMethod lookup after rlngIndexCount, the same way
	''' BuildDeductionIndexes numbers deductions. The company key is not part of the query, and the
	''' counter advances only when the select reports success.
	''' </summary>
	Public Function BuildPayMethodIndexes(ByVal vlngPKCompany As Integer, ByRef rlngIndexCount As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim colPayMethIndexes As Collection
		colPayMethIndexes = New Collection
		
		Dim colPayMethPKs As Collection
		colPayMethPKs = New Collection
		
		Dim objPayMethods As clsLUPaymentMethods
		objPayMethods = New clsLUPaymentMethods
		
		Dim objPayMethod As clsLUPaymentMethod
		Dim blnOK As Boolean
		
		blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.eFieldSelectionAll, objPayMethods, False, False)
		
		If blnOK Then
			For Each objPayMethod In objPayMethods.CollectionObj
				rlngIndexCount = rlngIndexCount + 1
				
				colPayMethPKs.Add(objPayMethod.PKLUPaymentMethod)
				
				colPayMethIndexes.Add(rlngIndexCount)
				
			Next objPayMethod
			
			' Replaced only when at least one method came back. BuildPayMethods iterates
			' PayMethPKs.Count and so needs a collection that is not Nothing.
			If objPayMethods.Count > 0 Then
				Me.PayMeth = colPayMethIndexes
				Me.PayMethPKs = colPayMethPKs
			End If
		End If
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildPayMethodIndexes"
		End If
		
		Call DisplayErrorMessage(Err)
		
	End Function
	
	''' <summary>
	''' Same numbering for every LUAEO entity, selected with no filter and no sort order, so the
	''' indexes follow the order the select returns. The company key is not used.
	''' </summary>
	Public Function BuildAEOIndexes(ByVal vlngPKCompany As Integer, ByRef rlngIndexCount As Integer) As Boolean
		
		On Error GoTo ErrLabel
		
		
		Dim colAEOIndexes As Collection
		colAEOIndexes = New Collection
		
		Dim colAEOPKs As Collection
		colAEOPKs = New Collection
		
		Dim objLUAEOs As clsLUAEOs
		objLUAEOs = New clsLUAEOs
		
		Dim objLUAEO As clsLUAEO
		Dim blnOK As Boolean
		
		
		blnOK = gobjVELRERIX.TorteTecSelectEntities("LUAEO", clsQTACBL.TorteTecFieldSelectionEnum.eFieldSelectionAll, objLUAEOs, Nothing, clsQTACBL.TorteTecSortOrderEnum.eSortOrderNone)
		
		
		If blnOK Then
			For Each objLUAEO In objLUAEOs.CollectionObj
				rlngIndexCount = rlngIndexCount + 1
				
				colAEOPKs.Add(objLUAEO.PKLUAEO)
				
				colAEOIndexes.Add(rlngIndexCount)
				
			Next objLUAEO
			
			' BuildAEOs loops over AEOs.Count, so it needs this branch to have run at least once.
			If objLUAEOs.Count > 0 Then
				Me.AEOs = colAEOIndexes
				Me.AEOPKs = colAEOPKs
			End If
		End If
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildAEOIndexes"
		End If
		
		Call DisplayErrorMessage(Err)
		
	End Function
	
	''' <summary>
	''' Folds one pay's deduction rows into an existing set of TempGLCode entries. A row whose
	''' strDescription equals an entry's Description is added onto the first such entry, and that
	''' entry is updated in storage. Any other row is written as a new TempGLCode. The return value
	''' is the result of the last update or insert, or False when the pay has no deduction rows.
	''' </summary>
	Public Function UpdatePayDeductionsRS(ByVal vlngPKPay As Integer, ByVal vcolTempGLCode As clsTempGLCodes, ByVal vrstCompanyTotals As ADODB.Recordset, ByRef rdblDeductions As Double) As Boolean
		
		Dim objTempGLCode As clsTempGLCode
		objTempGLCode = New clsTempGLCode
		
		Dim rstPayDeduction As ADODB.Recordset
		rstPayDeduction = New ADODB.Recordset
		
		Dim blnFound As Boolean
		
		Dim strFirstGLCodeEvent As String
		Dim strFirstDescription As String
		Dim strFirstFullGLCode As String
		Dim dblFirstAmount As Double
		
		On Error GoTo ErrLabel
		
		UpdatePayDeductionsRS = False
		
		Call BuildrstPayDeduction(rstPayDeduction, vlngPKPay)
		
		If rstPayDeduction.RecordCount > 0 Then
			Do While Not rstPayDeduction.EOF
				blnFound = False
				' Matching is an exact string comparison on the description, so two deductions
				' with the same description share one entry.
				For	Each objTempGLCode In vcolTempGLCode.CollectionObj
					If objTempGLCode.Description = rstPayDeduction.Fields("strDescription").Value Then
						objTempGLCode.Amount = objTempGLCode.Amount + rstPayDeduction.Fields("dblAmount").Value
						' rdblDeductions receives the running amount of the entry just matched,
						' not a total over rows. After the loop it holds the amount of the last
						' matched entry, or its value on entry if nothing matched.
						rdblDeductions = objTempGLCode.Amount
						blnFound = True
						Exit For
					End If
				Next objTempGLCode
				
				If blnFound Then
					' The matched entry is written back at once, so the stored amount is its
					' running total.
					UpdatePayDeductionsRS = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Else
					' An unmatched row is built into the collection's first entry and inserted
					' from it, so vcolTempGLCode must hold at least one entry before this runs.
					' The fields BuildDeductions sets are put back on that entry afterwards.
					strFirstGLCodeEvent = vcolTempGLCode.Item(1).GLCodeEvent
					strFirstDescription = vcolTempGLCode.Item(1).Description
					strFirstFullGLCode = vcolTempGLCode.Item(1).FullGLCode
					dblFirstAmount = vcolTempGLCode.Item(1).Amount
					' BuildDeductions overwrites GLCodeEvent, Description, FullGLCode and Amount
					' of the first entry with this row's values, which is why those four are saved
					' above and restored below.
					Call BuildDeductions(vcolTempGLCode.Item(1), rstPayDeduction, vrstCompanyTotals)
					' The first entry serves only as a template here; the inserted row's Amount is
					' this deduction's amount, not a running total.
					UpdatePayDeductionsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vcolTempGLCode.Item(1), -1)
					vcolTempGLCode.Item(1).GLCodeEvent = strFirstGLCodeEvent
					vcolTempGLCode.Item(1).Description = strFirstDescription
					vcolTempGLCode.Item(1).FullGLCode = strFirstFullGLCode
					vcolTempGLCode.Item(1).Amount = dblFirstAmount
					
				End If
				
				
				
				rstPayDeduction.MoveNext()
				
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.UpdatePayDeductionsRS"
		End If
		
		' Unlike the index builders, the pay-level methods re-raise after naming themselves, so
		' the error travels up to the caller's handler.
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Adds one pay's AEO rows onto entries with the same Description, or inserts a new row for an
	''' unmatched AEO, in the same way as UpdatePayDeductionsRS. rdblAEOs ends up holding the amount
	''' of the last matched entry.
	''' </summary>
	Public Function UpdatePayAEOsRS(ByVal vlngPKPay As Integer, ByVal vcolTempGLCode As clsTempGLCodes, ByRef rdblAEOs As Double) As Boolean
		
		Dim objTempGLCode As clsTempGLCode
		objTempGLCode = New clsTempGLCode
		
		Dim rstPayAEO As ADODB.Recordset
		rstPayAEO = New ADODB.Recordset
		
		Dim blnFound As Boolean
		Dim strGLCodeEvent As String = ""
		
		On Error GoTo ErrLabel
		
		UpdatePayAEOsRS = False
		
		Call BuildrstPayAEO(rstPayAEO, vlngPKPay)
		
		If rstPayAEO.RecordCount > 0 Then
			Do While Not rstPayAEO.EOF
				blnFound = False
				For	Each objTempGLCode In vcolTempGLCode.CollectionObj
					If objTempGLCode.Description = rstPayAEO.Fields("strDescription").Value Then
						objTempGLCode.Amount = objTempGLCode.Amount + rstPayAEO.Fields("dblAmount").Value
						rdblAEOs = objTempGLCode.Amount
						blnFound = True
						Exit For
					End If
				Next objTempGLCode
				
				If blnFound Then
					UpdatePayAEOsRS = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Else
					' The unmatched row is built into the first entry with an empty GL code, so
					' BuildAEOs leaves GLCodeEvent and FullGLCode as that entry had them and, when
					' the AEO key is known, sets GLTypeEvent to "0". No fields are saved and
					' restored here, so after the insert the first entry keeps this row's
					' Description and Amount in memory.
					Call BuildAEOs(vcolTempGLCode.Item(1), rstPayAEO, strGLCodeEvent, 0)
					UpdatePayAEOsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vcolTempGLCode.Item(1), -1)
				End If
				
				rstPayAEO.MoveNext()
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.UpdatePayAEOsRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Adds one pay's net pay per payment method onto entries whose Description equals the method
	''' name in strPaymentMethod, and inserts a new row otherwise. On a match rdblNetPay gets the
	''' entry's running amount; on the insert path BuildPayMethods adds the row's dblNetPay onto it.
	''' </summary>
	Public Function UpdatePayMethodsRS(ByVal vlngPKPay As Integer, ByVal vcolTempGLCode As clsTempGLCodes, ByVal vrstCompanyTotals As ADODB.Recordset, ByRef rdblNetPay As Double) As Boolean
		
		Dim objTempGLCode As clsTempGLCode
		objTempGLCode = New clsTempGLCode
		
		Dim rstPayPayMethod As ADODB.Recordset
		rstPayPayMethod = New ADODB.Recordset
		
		Dim blnFound As Boolean
		
		On Error GoTo ErrLabel
		
		UpdatePayMethodsRS = False
		
		Call BuildrstPayMethod(rstPayPayMethod, vlngPKPay)
		
		If rstPayPayMethod.RecordCount > 0 Then
			Do While Not rstPayPayMethod.EOF
				blnFound = False
				For	Each objTempGLCode In vcolTempGLCode.CollectionObj
					If objTempGLCode.Description = rstPayPayMethod.Fields("strPaymentMethod").Value Then
						objTempGLCode.Amount = objTempGLCode.Amount + rstPayPayMethod.Fields("dblNetPay").Value
						rdblNetPay = objTempGLCode.Amount
						blnFound = True
						Exit For
					End If
				Next objTempGLCode
				
				If blnFound Then
					UpdatePayMethodsRS = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Else
					' BuildPayMethods builds the unmatched method into the first entry, and the
					' entry is inserted even when the method left GLCodeEvent empty.
					Call BuildPayMethods(vcolTempGLCode.Item(1), rstPayPayMethod, vrstCompanyTotals, rdblNetPay)
					UpdatePayMethodsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vcolTempGLCode.Item(1), -1)
				End If
				
				rstPayPayMethod.MoveNext()
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.UpdatePayMethodsRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Adds one pay's addition rows onto entries that match on both Description and DepartmentName,
	''' so the same addition in two departments keeps separate entries. Unmatched rows are built
	''' into the first entry by BuildAdditions and inserted. BuildAdditions uses the company's
	''' salary-exchange GL code from expPLSalaryExchange.
	''' </summary>
	Public Function UpdatePayAdditionsRS(ByVal vlngPKPay As Integer, ByVal vcolTempGLCode As clsTempGLCodes, ByVal vrstCompanyTotals As ADODB.Recordset, ByRef rdblAdditions As Double) As Boolean
		
		Dim objTempGLCode As clsTempGLCode
		objTempGLCode = New clsTempGLCode
		
		Dim rstPayAddition As ADODB.Recordset
		rstPayAddition = New ADODB.Recordset
		
		Dim blnFound As Boolean
		
		On Error GoTo ErrLabel
		
		UpdatePayAdditionsRS = False
		
		Call BuildrstPayAddition(rstPayAddition, vlngPKPay)
		
		If rstPayAddition.RecordCount > 0 Then
			Do While Not rstPayAddition.EOF
				blnFound = False
				For	Each objTempGLCode In vcolTempGLCode.CollectionObj
					If (objTempGLCode.Description = rstPayAddition.Fields("strDescription").Value) And (objTempGLCode.DepartmentName = rstPayAddition.Fields("tblDepartment.strShortCode").Value) Then
						objTempGLCode.Amount = objTempGLCode.Amount + rstPayAddition.Fields("dblAmount").Value
						objTempGLCode.DepartmentName = rstPayAddition.Fields("tblDepartment.strShortCode").Value
						' FKDepartment is refreshed from the row, so the stored entry carries the
						' department key of the last row added onto it.
						objTempGLCode.FKDepartment = rstPayAddition.Fields("lngFKDepartment").Value
						rdblAdditions = objTempGLCode.Amount
						blnFound = True
						Exit For
					End If
				Next objTempGLCode
				
				If blnFound Then
					UpdatePayAdditionsRS = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Else
					Call BuildAdditions(vcolTempGLCode.Item(1), rstPayAddition, vrstCompanyTotals, vrstCompanyTotals.Fields("expPLSalaryExchange").Value)
					UpdatePayAdditionsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vcolTempGLCode.Item(1), -1)
					
				End If
				
				
				
				rstPayAddition.MoveNext()
				
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.UpdatePayAdditionsRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Inserts two TempGLCode rows for each AEO on the pay: the AEO itself, net of its admin
	''' charge, and a separate admin-charge row. vobjTempGLCode is reused for both, so after each
	''' row it holds the admin-charge values until BuildAEOs refills it. rdblAEOs accumulates onto
	''' the value passed in and is not reset first.
	''' </summary>
	Public Function InsertPayAEOsRS(ByVal vlngPKPay As Integer, ByVal vobjTempGLCode As clsTempGLCode, ByRef rdblAEOs As Double, ByVal vstrGLCodeEvent As String) As Boolean
		
		Dim objTempGLCode As clsTempGLCode
		
		Dim rstPayAEO As ADODB.Recordset
		rstPayAEO = New ADODB.Recordset
		
		Dim dblAdminCharge As Double
		
		On Error GoTo ErrLabel
		
		InsertPayAEOsRS = False
		
		Call BuildrstPayAEO(rstPayAEO, vlngPKPay)
		
		
		Dim strGLCode As String
		' The admin-charge GL code comes from the standard GL codes and is read once for all rows.
		strGLCode = modGalraliaAPI.GetGLCodeFromStandardGLCodes("strGLCodePLAEOAdminCharges", False)
		
		objTempGLCode = vobjTempGLCode
		
		
		If rstPayAEO.RecordCount > 0 Then
			Do While Not rstPayAEO.EOF
				' BuildAEOs fills Description and Amount, and also GLCodeEvent and FullGLCode when
				' vstrGLCodeEvent is not empty. It passes the row's admin charge back through
				' dblAdminCharge.
				Call BuildAEOs(vobjTempGLCode, rstPayAEO, vstrGLCodeEvent, dblAdminCharge)
				
				' Example: an AEO of 100.00 with an admin charge of 1.50 is inserted as 98.50, and
				' the admin row below as 1.50.
				vobjTempGLCode.Amount = vobjTempGLCode.Amount - dblAdminCharge
				
				InsertPayAEOsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vobjTempGLCode, -1)
				
				'insert admin record in tempGLcode print file
				With vobjTempGLCode
					.Description = "AEO Admin Charges"
					.Amount = dblAdminCharge
					.FullGLCode = strGLCode
					.GLCode = strGLCode
					.GLCodeEvent = strGLCode
					' An empty admin code gives GLTypeEvent "0". The replacement stays in
					' strGLCode, so on later rows the admin row's FullGLCode, GLCode and
					' GLCodeEvent are "0" as well.
					If strGLCode = "" Then
						strGLCode = 0
					End If
					.GLTypeEvent = strGLCode
				End With
				
				InsertPayAEOsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vobjTempGLCode, -1)
				
				' rdblAEOs grows by each row's admin charge, because Amount was just set to
				' dblAdminCharge; the AEO amounts themselves are not added.
				rdblAEOs = rdblAEOs + vobjTempGLCode.Amount
				
				rstPayAEO.MoveNext()
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.InsertPayAEOsRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Inserts one TempGLCode per payment-method row of the pay named by lngPKPay in the company
	''' totals. Rows whose method leaves GLCodeEvent empty are skipped; in BuildPayMethods these are
	''' Faxpay, Telepay, Pay Flow and N/A.
	''' </summary>
	Public Function InsertPayMethodRS(ByVal vrstCompanyTotals As ADODB.Recordset, ByVal vobjTempGLCode As clsTempGLCode) As Boolean
		
		Dim rstPayMethod As ADODB.Recordset
		rstPayMethod = New ADODB.Recordset
		
		Dim dblNetPay As Double
		
		On Error GoTo ErrLabel
		
		InsertPayMethodRS = False
		
		Call BuildrstPayMethod(rstPayMethod, vrstCompanyTotals.Fields("lngPKPay").Value)
		
		If rstPayMethod.RecordCount > 0 Then
			Do While Not rstPayMethod.EOF
				Call BuildPayMethods(vobjTempGLCode, rstPayMethod, vrstCompanyTotals, dblNetPay)
				
				' A listed method whose expNetPay*GLCode field is empty also leaves GLCodeEvent
				' empty, so that row is not inserted either.
				If vobjTempGLCode.GLCodeEvent <> "" Then
					InsertPayMethodRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vobjTempGLCode, -1)
				End If
				
				
				rstPayMethod.MoveNext()
			Loop 
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.InsertPayMethodRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Inserts one TempGLCode per deduction row of the pay and returns through rdblDeduction the
	''' sum of the inserted amounts, which are negative when BuildDeductions negates them. When a
	''' gross pay GL code is supplied, a deduction with no GL code of its own is posted under that
	''' code.
	''' </summary>
	Public Function InsertPayDeductionsRS(ByVal vlngPKPay As Integer, ByVal vobjTempGLCode As clsTempGLCode, ByVal vrstCompanyTotals As ADODB.Recordset, ByRef rdblDeduction As Double, ByVal vstrGrossPayGLCode As String) As Boolean
		
		Dim rstPayDeduction As ADODB.Recordset
		rstPayDeduction = New ADODB.Recordset
		
		Dim strFullGLCode As String
		strFullGLCode = ""
		
		On Error GoTo ErrLabel
		
		InsertPayDeductionsRS = False
		
		Call BuildrstPayDeduction(rstPayDeduction, vlngPKPay)
		
		' Reset here, so the caller's earlier value is discarded, unlike rdblAEOs in
		' InsertPayAEOsRS.
		rdblDeduction = 0
		
		If rstPayDeduction.RecordCount > 0 Then
			Do While Not rstPayDeduction.EOF
				
				BuildDeductions(vobjTempGLCode, rstPayDeduction, vrstCompanyTotals)
				
				If vstrGrossPayGLCode.Length > 0 Then
					' vstrGrossPayGLCode is passed as BuildGLCode's ByRef event-code argument.
					' From here on it holds the event code BuildGLCode derives from
					' expTotGrossPayGLCode, which under report 29 grouping can carry a department,
					' division or location prefix.
					Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value, vstrGrossPayGLCode)
					' if this is a single code, then set it to the gross pay code
					If vobjTempGLCode.GLCodeEvent.Length = 0 Then
						
						' GLTypeEvent is set to the code string, replacing whatever the shared
						' entry carried from the previous row.
						vobjTempGLCode.GLCodeEvent = vstrGrossPayGLCode
						vobjTempGLCode.GLTypeEvent = vstrGrossPayGLCode
						vobjTempGLCode.FullGLCode = strFullGLCode
					End If
				End If
				
				InsertPayDeductionsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vobjTempGLCode, -1)
				rdblDeduction = rdblDeduction + vobjTempGLCode.Amount
				
				rstPayDeduction.MoveNext()
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.InsertPayDeductionsRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Inserts one TempGLCode per addition row of the pay. When a gross pay GL code is supplied,
	''' every addition is reposted under it, overriding the code BuildAdditions chose, and
	''' rdblAdditions sums all of them. With no gross pay code, only additions whose event code came
	''' out empty are summed.
	''' </summary>
	Public Function InsertPayAdditionsRS(ByVal vlngPKPay As Integer, ByVal vobjTempGLCode As clsTempGLCode, ByVal vrstCompanyTotals As ADODB.Recordset, ByRef rdblAdditions As Double, ByVal vstrGrossPayGLCode As String, ByVal vstrSalaryExchangeGLCode As String) As Boolean
		
		Dim rstPayAddition As ADODB.Recordset
		rstPayAddition = New ADODB.Recordset
		
		Dim strFullGLCode As String
		strFullGLCode = ""
		
		On Error GoTo ErrLabel
		
		InsertPayAdditionsRS = False
		
		Call BuildrstPayAddition(rstPayAddition, vlngPKPay)
		
		' Reset so the result counts this pay only.
		rdblAdditions = 0
		
		If rstPayAddition.RecordCount > 0 Then
			
			Do While Not rstPayAddition.EOF
				
				' BuildAdditions also appends the row's key to Additions and sets FKDepartment on
				' the shared entry, and DepartmentName when the row has one. InsertTempGLCodes
				' resets FKDepartment afterwards but not DepartmentName.
				Call BuildAdditions(vobjTempGLCode, rstPayAddition, vrstCompanyTotals, vstrSalaryExchangeGLCode)
				
				If vstrGrossPayGLCode.Length > 0 Then
					Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value, vstrGrossPayGLCode)
					' if this is a single code, then set it to the gross pay code
					vobjTempGLCode.GLCodeEvent = vstrGrossPayGLCode
					vobjTempGLCode.GLTypeEvent = vstrGrossPayGLCode
					vobjTempGLCode.FullGLCode = strFullGLCode
				End If
				
				InsertPayAdditionsRS = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", vobjTempGLCode, -1)
				
				' After the override above, this test holds for every row whenever a gross pay
				' code was given.
				If vstrGrossPayGLCode = vobjTempGLCode.GLCodeEvent Then
					rdblAdditions = rdblAdditions + vobjTempGLCode.Amount
				End If
				
				rstPayAddition.MoveNext()
			Loop 
			
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.InsertPayAdditionsRS"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Builds the payment-method recordset for one pay. It records the pay key in
	''' gObjReportValues.FKPay and loads the stored query text. It passes that text with strWhere
	''' through RemoveSQLClause and then BuildWhereSQL with the argument "46", appends strWhere and
	''' runs the query read-only.
	''' </summary>
	Public Function BuildrstPayMethod(ByRef rrstPayPayMethod As ADODB.Recordset, ByVal vlngPKPay As Integer) As Boolean
		
		Dim strSQL As String
		Dim strWhere As String = ""
		
		On Error GoTo ErrLabel
		
		BuildrstPayMethod = False
		
		gObjReportValues.FKPay = vlngPKPay
		strSQL = GetSQL("qryReportCompanyTotalsPayMethod", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		
		RemoveSQLClause(strWhere, strSQL, "WHERE")
		
		BuildWhereSQL(strWhere, "46", strSQL)
		
		strSQL = strSQL + strWhere
		
		' A new recordset is assigned to the ByRef parameter, so any recordset the caller passed
		' in is replaced rather than reused.
		rrstPayPayMethod = New ADODB.Recordset
		rrstPayPayMethod.LockType = ADODB.LockTypeEnum.adLockReadOnly
		BuildrstPayMethod = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPayPayMethod, ADODB.LockTypeEnum.adLockReadOnly)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildrstPayMethod"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Same construction for the pay's deduction rows, from qryReportCompanyTotalsPayDeductions
	''' with the argument "44"; BuildrstPayAddition passes the same argument.
	''' </summary>
	Public Function BuildrstPayDeduction(ByRef rrstPayDeduction As ADODB.Recordset, ByVal vlngPKPay As Integer) As Boolean
		
		Dim strSQL As String
		Dim strWhere As String = ""
		
		On Error GoTo ErrLabel
		
		BuildrstPayDeduction = False
		
		gObjReportValues.FKPay = vlngPKPay
		strSQL = GetSQL("qryReportCompanyTotalsPayDeductions", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		
		RemoveSQLClause(strWhere, strSQL, "WHERE")
		
		BuildWhereSQL(strWhere, "44", strSQL)
		
		strSQL = strSQL + strWhere
		
		rrstPayDeduction = New ADODB.Recordset
		rrstPayDeduction.LockType = ADODB.LockTypeEnum.adLockReadOnly
		
		
		BuildrstPayDeduction = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPayDeduction, ADODB.LockTypeEnum.adLockReadOnly)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildrstPayDeduction"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Same construction for the pay's AEO rows, except that the query's SELECT list is widened
	''' with the admin charge column before the WHERE handling.
	''' </summary>
	Public Function BuildrstPayAEO(ByRef rrstPayAEO As ADODB.Recordset, ByVal vlngPKPay As Integer) As Boolean
		
		Dim strSQL As String
		Dim strWhere As String = ""
		
		On Error GoTo ErrLabel
		
		BuildrstPayAEO = False
		
		gObjReportValues.FKPay = vlngPKPay
		strSQL = GetSQL("qryReportCompanyTotalsPayAEOs", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		
		
		' Substring(7) drops the first seven characters, which must be exactly "SELECT " for the
		' rebuilt text to stay valid. Example: "SELECT a, b FROM t" becomes "SELECT
		' TBLPAYAEO.DBLADMINCHARGE, a, b FROM t". BuildAEOs reads this column as dblAdminCharge,
		' so recordsets passed to it need this step.
		strSQL = strSQL.ToString.Substring(7)
		strSQL = "SELECT TBLPAYAEO.DBLADMINCHARGE, " & strSQL
		
		RemoveSQLClause(strWhere, strSQL, "WHERE")
		
		BuildWhereSQL(strWhere, "45", strSQL)
		
		strSQL = strSQL + strWhere
		
		rrstPayAEO = New ADODB.Recordset
		rrstPayAEO.LockType = ADODB.LockTypeEnum.adLockReadOnly
		BuildrstPayAEO = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPayAEO, ADODB.LockTypeEnum.adLockReadOnly)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildrstPayAEO"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Same construction for the pay's addition rows, using qryReportGLCodePayAdditions.
	''' </summary>
	Public Function BuildrstPayAddition(ByRef rrstPayAddition As ADODB.Recordset, ByVal vlngPKPay As Integer) As Boolean
		
		Dim strSQL As String
		Dim strWhere As String = ""
		
		On Error GoTo ErrLabel
		
		BuildrstPayAddition = False
		
		gObjReportValues.FKPay = vlngPKPay
		strSQL = GetSQL("qryReportGLCodePayAdditions", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		
		
		RemoveSQLClause(strWhere, strSQL, "WHERE")
		
		BuildWhereSQL(strWhere, "44", strSQL)
		
		strSQL = strSQL + strWhere
		
		rrstPayAddition = New ADODB.Recordset
		rrstPayAddition.LockType = ADODB.LockTypeEnum.adLockReadOnly
		BuildrstPayAddition = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPayAddition, ADODB.LockTypeEnum.adLockReadOnly)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildrstPayAddition"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Adds one more pay's company totals onto a TempGLCode collection already built for earlier
	''' pays. For each fixed element it finds the first entry whose GLTypeEvent equals that
	''' element's index, adds the matching totals field and saves the entry. A fixed element with no
	''' matching entry is skipped, not inserted. Additions, deductions and AEOs are merged by the
	''' UpdatePay*RS methods, which do insert unmatched items.
	''' </summary>
	Public Function UpdateTempGlCodes(ByRef rcolTempGLCodes As clsTempGLCodes, ByVal vrstCompanyTotals As ADODB.Recordset) As Double
		
		Dim blnOK As Boolean
		Dim blnResult As Boolean
		Dim objTempGLCode As clsTempGLCode
		Dim dblGrossPayForGLCode As Double
		Dim dblSickPay As Double
		Dim dblEEPension As Double
		Dim dblCFRound As Double
		Dim dblAdoptionPay As Double
		Dim dblPaternityPay As Double
		Dim dblMaternityPay As Double
		Dim dblBFRound As Double
		Dim dblNetEENI As Double
		Dim dblNetPay As Double
		Dim dblAmount As Double
		Dim dblDeductions As Double
		Dim dblAEOs As Double
		
		On Error GoTo ErrLabel
		
		blnOK = True
		
		
		
		' GLTypeEvent is converted with CDbl, so every entry these loops reach must hold a number
		' or numeric text there. An empty or non-numeric value raises a conversion error, which
		' ends the whole update through ErrLabel.
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = BasicPay Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblBasicPay").Value
				' Only the basic pay entry has its PayPeriod refreshed, from lngPayWM.
				objTempGLCode.PayPeriod = vrstCompanyTotals.Fields("lngPayWM").Value 
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				' dblGrossPayForGLCode and the other locals set in these loops hold the entry's
				' running amount after the addition, not just this pay's figure.
				dblGrossPayForGLCode = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		
		' Additions must be merged before the total gross pay loop, which uses dblAmount.
		' UpdatePayAdditionsRS sets it to the running amount of the last addition entry it
		' matched, and it stays 0 when no row matched.
		Call UpdatePayAdditionsRS(vrstCompanyTotals.Fields("lngPKPay").Value, rcolTempGLCodes, vrstCompanyTotals, dblAmount)
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = SickPay Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblSSP").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				dblSickPay = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = MaternityPay Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblSMP").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				dblMaternityPay = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = AdoptionPay Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblSAP").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				dblAdoptionPay = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = PaternityPay Then
				
				' Paternity pay combines the dblOSPP and dblSharedPL fields, the same figure
				' InsertTempGLCodes passes to BuildSPP.
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblOSPP").Value + vrstCompanyTotals.Fields("dblSharedPL").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				dblPaternityPay = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			' Total gross pay is replaced, not added to. Example: running amounts of basic 1500,
			' last matched addition 200, SMP 0, paternity 0, SSP 80 and SAP 0 set the entry to
			' 1780. Every loop that feeds this sum has to run before it.
			If CDbl(objTempGLCode.GLTypeEvent) = TotalGrossPay Then
				
				objTempGLCode.Amount = dblGrossPayForGLCode + dblAmount + dblMaternityPay + dblPaternityPay + dblSickPay + dblAdoptionPay
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Exit For
			End If
		Next objTempGLCode
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = EEPension Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblMPEE").Value
				dblEEPension = objTempGLCode.Amount
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Exit For
			End If
		Next objTempGLCode
		
		' Deductions and then AEOs are merged, each reading its own rows for the pay from
		' lngPKPay.
		Call UpdatePayDeductionsRS(vrstCompanyTotals.Fields("lngPKPay").Value, rcolTempGLCodes, vrstCompanyTotals, dblDeductions)
		
		Call UpdatePayAEOsRS(vrstCompanyTotals.Fields("lngPKPay").Value, rcolTempGLCodes, dblAEOs)
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = SLoan Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblSLoanDedn").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				dblBFRound = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = Tax Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblTax").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				dblNetEENI = objTempGLCode.Amount
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			' Net employee NI adds dblNIEE less dblNIEeRefund and dblNIEeRebate. For example 120 -
			' 15 - 5 adds 100, and a refund larger than the NI makes the addition negative.
			If CDbl(objTempGLCode.GLTypeEvent) = NetEENI Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblNIEE").Value - vrstCompanyTotals.Fields("dblNIEeRefund").Value - vrstCompanyTotals.Fields("dblNIEeRebate").Value
				dblNetPay = objTempGLCode.Amount
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = NetPay Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblNetPay").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Exit For
			End If
		Next objTempGLCode
		
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			If CDbl(objTempGLCode.GLTypeEvent) = ERPension Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblMPER").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Exit For
			End If
		Next objTempGLCode
		
		For	Each objTempGLCode In rcolTempGLCodes.CollectionObj
			' NetNIER equals NetEENI, so this finds the same entry the previous NI loop updated,
			' and that entry receives both the employee and the employer net NI. For example, 100
			' of employee NI and 130 of employer NI raise it by 230.
			If CDbl(objTempGLCode.GLTypeEvent) = NetNIER Then
				
				objTempGLCode.Amount = objTempGLCode.Amount + vrstCompanyTotals.Fields("dblNIER").Value - vrstCompanyTotals.Fields("dblNIErRefund").Value - vrstCompanyTotals.Fields("dblNIErRebate").Value
				blnResult = gobjVELRERIX.TorteTecUpdateEntity("TempGLCode", objTempGLCode)
				Exit For
			End If
		Next objTempGLCode
		
		
		' CLng turns the last update's Boolean into -1 for True or 0 for False, returned as a
		' Double. Results of earlier updates are overwritten, and the value is 0 when no loop
		' matched.
		UpdateTempGlCodes = CLng(blnResult)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.UpdateTempGlCodes"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Writes the TempGLCode rows for one company-totals record by refilling robjTempGLCode for
	''' each element in turn and inserting it. Because the same object is reused, a field the
	''' current step does not set keeps the previous row's value, which is why Hours and
	''' FKDepartment are reset along the way. Most elements are inserted only when their amount is
	''' positive or non-zero; employee pension and tax are inserted whatever their amount. When the
	''' company has a total gross pay GL code, the SSP, SMP, SAP and paternity amounts feed the
	''' gross pay row written at the end instead of getting rows of their own.
	''' </summary>
	Public Function InsertTempGLCodes(ByRef robjTempGLCode As clsTempGLCode, ByVal vrstCompanyTotals As ADODB.Recordset, ByVal vlngReportID As Long) As Double
		
		Dim blnOK As Boolean
		Dim blnResult As Boolean
		Dim strFullGLCode As String
		Dim strEventCode As String
		Dim dblBasicPay As Double
		Dim dblBFRound As Double
		Dim dblEEPension As Double
		Dim dblBSNetNIER As Double
		Dim dblNetPay As Double
		Dim dblERPSPension As Double
		Dim dblAEOCount As Double
		Dim dblTax As Double
		Dim dblAmount As Double
		Dim dblDeductionAmount As Double
		Dim dblSSP As Double
		Dim dblSMP As Double
		Dim dblSAP As Double
		Dim dblOSPP As Double
		Dim dblSPP As Double
		Dim AVCValue As Double
		
		strFullGLCode = ""
		strEventCode = ""
		AVCValue = 0
		
		
		On Error GoTo ErrLabel
		
		blnOK = True
		
		' The basic pay code is resolved first into strFullGLCode and strEventCode, and each later
		' BuildGLCode call overwrites both.
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expBasicPayGLCode").Value, strEventCode)
		robjTempGLCode.GLCodeEvent = strEventCode
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(vrstCompanyTotals.Fields("expBasicPayGLCode").Value)
		robjTempGLCode.FullGLCode = strFullGLCode
		
		
		
		
		' BuildBasicPay sets Amount, Hours and the BasicPay index but leaves the Description set
		' just above.
		Call BuildBasicPay(vrstCompanyTotals.Fields("dblBasicPay").Value, robjTempGLCode, vrstCompanyTotals.Fields("dblBasicHrs").Value)
		
		dblBasicPay = robjTempGLCode.Amount
		
		
		If robjTempGLCode.Amount > 0 Then
			' This swaps the category index BuildBasicPay put in GLTypeEvent for the event code
			' string, or 0 when there is none. The inserts for the fixed elements below repeat
			' this step, so those stored rows carry GL code strings there rather than indexes.
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		
		' Hours belong to the basic pay row only; zeroing them stops later rows from inheriting
		' them.
		robjTempGLCode.Hours = 0
		
		' Additions are inserted here with the company's total gross pay code and salary-exchange
		' code; their total comes back in dblAmount.
		Call InsertPayAdditionsRS(vrstCompanyTotals.Fields("lngPKPay").Value, robjTempGLCode, vrstCompanyTotals, dblAmount, vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value, _
		vrstCompanyTotals.Fields("expPLSalaryExchange").Value)
		
		
		' BuildAdditions leaves the shared entry on the last addition's department; the
		' company-level rows below go back to the totals row's department.
		robjTempGLCode.FKDepartment = vrstCompanyTotals.Fields("lngFKDepartment").Value
		
		' Each statutory payment follows the same steps. The Build* helper sets the amount and
		' index. GLCodeEvent briefly takes the raw code so its ledger description can be looked
		' up, and BuildGLCode then supplies the full code and the event code. The lookup replaces
		' the helper's fixed text, and an unknown code leaves Description empty.
		Call BuildSSP(vrstCompanyTotals.Fields("dblSSP").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expSSPGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expSSPGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		
		' With a total gross pay code set, the amount is only captured for the gross pay row
		' written at the end. Without one, the SSP row is inserted on its own when positive.
		If vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value.ToString.Length > 0 Then
			dblSSP = robjTempGLCode.Amount
		Else
			If robjTempGLCode.Amount > 0 Then
				If robjTempGLCode.GLCodeEvent = "" Then
					robjTempGLCode.GLTypeEvent = 0
				Else
					robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
				End If
				
				blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
			End If
		End If
		
		Call BuildSMP(vrstCompanyTotals.Fields("dblSMP").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expSMPGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expSMPGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		
		If vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value.ToString.Length > 0 Then
			dblSMP = robjTempGLCode.Amount
		Else
			If robjTempGLCode.Amount > 0 Then
				If robjTempGLCode.GLCodeEvent = "" Then
					robjTempGLCode.GLTypeEvent = 0
				Else
					robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
				End If
				
				blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
			End If
		End If
		
		Call BuildSAP(vrstCompanyTotals.Fields("dblSAP").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expSAPGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expSAPGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		
		If vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value.ToString.Length > 0 Then
			dblSAP = robjTempGLCode.Amount
		Else
			If robjTempGLCode.Amount > 0 Then
				If robjTempGLCode.GLCodeEvent = "" Then
					robjTempGLCode.GLTypeEvent = 0
				Else
					robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
				End If
				
				blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
			End If
		End If
		
		' Paternity pay here is dblOSPP plus dblSharedPL, and its amount is captured in dblOSPP
		' for the gross pay total.
		Call BuildSPP(vrstCompanyTotals.Fields("dblOSPP").Value + vrstCompanyTotals.Fields("dblSharedPL").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expSPPGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expSPPGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		
		If vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value.ToString.Length > 0 Then
			dblOSPP = robjTempGLCode.Amount
		Else
			
			If robjTempGLCode.Amount > 0 Then
				If robjTempGLCode.GLCodeEvent = "" Then
					robjTempGLCode.GLTypeEvent = 0
				Else
					robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
				End If
				
				blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
			End If
		End If
		
		' The AVC sum is added only when the field holds a value; a DBNull leaves AVCValue at 0.
		' Example: 80.00 of dblMPEE and 20.00 of AVCs give an employee pension row of 100.00.
		If Not vrstCompanyTotals.Fields("SUMOFDBLEmpAVCValue").Value Is Nothing And Not IsDBNull(vrstCompanyTotals.Fields("SUMOFDBLEmpAVCValue").Value) Then
			
			
			AVCValue = vrstCompanyTotals.Fields("SUMOFDBLEmpAVCValue").Value
		End If
		
		Call BuildEEPension(vrstCompanyTotals.Fields("dblMPEE").Value + AVCValue, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expEEPenGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expEEPenGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		dblEEPension = robjTempGLCode.Amount
		
		
		' Unlike the rows above, employee pension is inserted even when its amount is 0.
		If robjTempGLCode.GLCodeEvent = "" Then
			robjTempGLCode.GLTypeEvent = 0
		Else
			robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
		End If
		
		blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		
		
		' The deduction rows go under their own codes, or under the total gross pay code when they
		' have none.
		Call InsertPayDeductionsRS(vrstCompanyTotals.Fields("lngPKPay").Value, robjTempGLCode, vrstCompanyTotals, dblDeductionAmount, vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value)
		
		robjTempGLCode.FKDepartment = vrstCompanyTotals.Fields("lngFKDepartment").Value
		' AEO rows use expAEOsGLCode, and dblAEOCount receives the sum of their admin charges.
		Call InsertPayAEOsRS(vrstCompanyTotals.Fields("lngPKPay").Value, robjTempGLCode, dblAEOCount, vrstCompanyTotals.Fields("expAEOsGLCode").Value)
		
		Call BuildSLoan(vrstCompanyTotals.Fields("dblSLoanDedn").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expSLoanGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expSLoanGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		dblBFRound = robjTempGLCode.Amount
		If robjTempGLCode.Amount > 0 Then
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		Call BuildTax(vrstCompanyTotals.Fields("dblTax").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expTaxPaidGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		
		
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expTaxPaidGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		dblTax = robjTempGLCode.Amount
		
		If robjTempGLCode.GLCodeEvent = "" Then
			robjTempGLCode.GLTypeEvent = 0
		Else
			robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
		End If
		
		' Tax is inserted whatever its amount, including 0.
		blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		
		
		' Report ID 66 reads the plain NI fields, and any other report reads the SumOf-prefixed
		' fields for the same figures. Employer NI below uses the same split.
		If vlngReportID = 66 Then
			Call BuildNIEE(vrstCompanyTotals.Fields("dblNIEE").Value, robjTempGLCode, vrstCompanyTotals.Fields("dblNIEeRefund").Value, vrstCompanyTotals.Fields("dblNIEeRebate").Value)
		Else
			Call BuildNIEE(vrstCompanyTotals.Fields("SumOfdblNIEE").Value, robjTempGLCode, vrstCompanyTotals.Fields("SumOfdblNIEeRefund").Value, vrstCompanyTotals.Fields("SumOfdblNIEeRebate").Value)
		End If
		
		
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expNetEENIGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expNetEENIGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		dblNetPay = robjTempGLCode.Amount
		' The test is <> 0 rather than > 0 because net NI can be negative once refunds and rebates
		' exceed the contribution.
		If robjTempGLCode.Amount <> 0 Then
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		Call BuildNetPay(vrstCompanyTotals.Fields("dblNetPay").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expNetPayGLCode").Value
		' strEventCode still holds the net employee NI event code here; it is replaced below when
		' the row is inserted.
		robjTempGLCode.GLTypeEvent = strEventCode
		
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expNetPayGLCode").Value, strEventCode)
		' The description is looked up from the raw expNetPayGLCode value set above, before
		' GLCodeEvent is replaced by the event code.
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		
		If robjTempGLCode.Amount <> 0 Then
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		' Employer pension is written twice, once under expBSERPenGLCode and once under
		' expPLERPenGLCode, each with the full amount. Example: dblMPER of 150.00 gives one row of
		' 150.00 under each code.
		Call BuildERPension(vrstCompanyTotals.Fields("dblMPER").Value, robjTempGLCode)
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expBSERPenGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		
		
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expBSERPenGLCode").Value, strEventCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		dblERPSPension = robjTempGLCode.Amount
		If robjTempGLCode.Amount > 0 Then
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		' The second row reuses the amount left on the entry, so it appears only when the first
		' one did. FullGLCode is set from the raw code and then replaced by BuildGLCode's result.
		If robjTempGLCode.Amount > 0 Then
			robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expPLERPenGLCode").Value
			robjTempGLCode.FullGLCode = robjTempGLCode.GLCodeEvent
			
			robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expPLERPenGLCode").Value, strEventCode)
			robjTempGLCode.FullGLCode = strFullGLCode
			robjTempGLCode.GLCodeEvent = strEventCode
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		If vlngReportID = 66 Then
			Call BuildNIER(vrstCompanyTotals.Fields("dblNIER").Value, robjTempGLCode, vrstCompanyTotals.Fields("dblNIERRefund").Value, vrstCompanyTotals.Fields("dblNIERRebate").Value)
		Else
			Call BuildNIER(vrstCompanyTotals.Fields("SumofdblNIER").Value, robjTempGLCode, vrstCompanyTotals.Fields("SumofdblNIERRefund").Value, vrstCompanyTotals.Fields("SumofdblNIERRebate").Value)
		End If
		' Employer NI follows the same two-row pattern with expBSNetERNIGLCode and
		' expPLNetERNIGLCode, and both rows need a non-zero amount. GLCodeEvent is taken straight
		' from BuildGLCode here, with no raw-code step.
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(vrstCompanyTotals.Fields("expBSNetERNIGLCode").Value)
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expBSNetERNIGLCode").Value, strEventCode)
		
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		dblBSNetNIER = robjTempGLCode.Amount
		If robjTempGLCode.Amount <> 0 Then
			
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		If robjTempGLCode.Amount <> 0 Then
			robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(vrstCompanyTotals.Fields("expPLNetERNIGLCode").Value)
			robjTempGLCode.GLTypeEvent = strEventCode
			Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expPLNetERNIGLCode").Value, strEventCode)
			robjTempGLCode.FullGLCode = strFullGLCode
			robjTempGLCode.GLCodeEvent = strEventCode
			If robjTempGLCode.GLCodeEvent = "" Then
				robjTempGLCode.GLTypeEvent = 0
			Else
				robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
			End If
			
			blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
		End If
		
		' The total gross pay row is written last from the amounts captured above, and only when
		' BuildGLCode yields a non-empty event code for expTotGrossPayGLCode.
		robjTempGLCode.GLCodeEvent = vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		
		
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstCompanyTotals.Fields("expTotGrossPayGLCode").Value, strEventCode)
		
		If strEventCode <> "" Then
			
			robjTempGLCode.FullGLCode = strFullGLCode
			robjTempGLCode.GLCodeEvent = strEventCode
			robjTempGLCode.GLTypeEvent = strEventCode
			' The statutory amounts in this sum were captured only when expTotGrossPayGLCode had
			' text. Example: basic 1000, SSP 80, SMP 0, SAP 0 and paternity 20 captured in dblOSPP
			' give a total row of 1100.
			robjTempGLCode.Amount = dblBasicPay + dblSMP + dblSPP + dblSSP + dblSAP + dblOSPP
			If robjTempGLCode.Amount <> 0 Then
				If robjTempGLCode.GLCodeEvent = "" Then
					robjTempGLCode.GLTypeEvent = 0
				Else
					robjTempGLCode.GLTypeEvent = robjTempGLCode.GLCodeEvent
				End If
				
				blnResult = gobjVELRERIX.TorteTecInsertEntity("TempGLCode", robjTempGLCode, -1)
			End If
		End If
		
		' Returns -1 or 0, based on the last insert's result only.
		InsertTempGLCodes = CLng(blnResult)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.InsertTempGLCodes"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Builds a full GL code by placing up to five segments into slots 0 to 4 and joining them in
	''' slot order. The company, department, division and location codes come from the totals row
	''' and the event code from the caller. Each is cut to its configured length, and it is dropped
	''' if its position is outside 0 to 4. A later segment with the same position overwrites an
	''' earlier one, and the event code goes last. rstrGLCodeEvent receives the event code, prefixed
	''' for report 29 when the first grouping level is Department, Division or Location.
	''' </summary>
	Public Function BuildGLCode(ByRef rstrFullGLCode As String, ByVal vrstCompanyTotals As ADODB.Recordset, ByVal strEventCode As String, ByRef rstrGLCodeEvent As String, Optional ByVal strDepartmentGLCode As String = "") As Double
		
		Dim strPos0 As String
		Dim strPos1 As String
		Dim strPos2 As String
		Dim strPos3 As String
		Dim strPos4 As String
		Dim strGLCodePart As String
		Dim strCompanyGLCode As String
		Dim strGLCode As String
		
		strPos0 = ""
		strPos1 = ""
		strPos2 = ""
		strPos3 = ""
		strPos4 = ""
		strCompanyGLCode = ""
		strGLCodePart = ""
		strGLCode = ""
		
		On Error GoTo ErrLabel
		
		' DBNull codes become empty strings so SetPosStrings receives text; the segment's slot is
		' still written, with an empty string.
		If IsDBNull(vrstCompanyTotals.Fields("strCompanyGLCode").Value) Then
			strCompanyGLCode = ""
		Else
			strCompanyGLCode = vrstCompanyTotals.Fields("strCompanyGLCode").Value
		End If
		Call SetPosStrings(vrstCompanyTotals.Fields("lngGLCodeCompanyPosition").Value, vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value, strCompanyGLCode, strPos0, strPos1, strPos2, strPos3, strPos4)
		' A department GL code passed by the caller takes precedence over strDepartmentGLCode from
		' the totals row; BuildAdditions passes one for the addition's own department.
		If strDepartmentGLCode.Length > 0 Then
			strCompanyGLCode = strDepartmentGLCode
		Else
			If IsDBNull(vrstCompanyTotals.Fields("strDepartmentGLCode").Value) Then
				strCompanyGLCode = ""
			Else
				strCompanyGLCode = vrstCompanyTotals.Fields("strDepartmentGLCode").Value
			End If
		End If
		Call SetPosStrings(vrstCompanyTotals.Fields("lngGLCodeDepartmentPosition").Value, vrstCompanyTotals.Fields("lngGLCodeDepartmentLength").Value, strCompanyGLCode, strPos0, strPos1, strPos2, strPos3, strPos4)
		
		If IsDBNull(vrstCompanyTotals.Fields("strDivisionGLCode").Value) Then
			strCompanyGLCode = ""
		Else
			strCompanyGLCode = vrstCompanyTotals.Fields("strDivisionGLCode").Value
		End If
		
		Call SetPosStrings(vrstCompanyTotals.Fields("lngGLCodeDivisionPosition").Value, vrstCompanyTotals.Fields("lngGLCodeDivisionLength").Value, strCompanyGLCode, strPos0, strPos1, strPos2, strPos3, strPos4)
		
		If IsDBNull(vrstCompanyTotals.Fields("strLocationGLCode").Value) Then
			strCompanyGLCode = ""
		Else
			strCompanyGLCode = vrstCompanyTotals.Fields("strLocationGLCode").Value
		End If
		
		Call SetPosStrings(vrstCompanyTotals.Fields("lngGLCodeLocationPosition").Value, vrstCompanyTotals.Fields("lngGLCodeLocationLength").Value, strCompanyGLCode, strPos0, strPos1, strPos2, strPos3, strPos4)
		Call SetPosStrings(vrstCompanyTotals.Fields("lngGLCodeEventPosition").Value, vrstCompanyTotals.Fields("lngGLCodeEventLength").Value, strEventCode, strPos0, strPos1, strPos2, strPos3, strPos4)
		
		' Example: company "01" at position 0 length 2, department "SAL" at position 1 length 3,
		' and event "70001" at position 2 length 4. With division and location at positions
		' outside 0 to 4, this gives "01" & "SAL" & "7000" = "01SAL7000".
		rstrFullGLCode = strPos0 & strPos1 & strPos2 & strPos3 & strPos4
		
		
		' Outside report 29 the event code is returned unchanged.
		If gObjReportValues.ReportId = 29 Then
			Select Case gObjReportValues.GroupByLvl1
				
				Case "Company"
					rstrGLCodeEvent = strEventCode
				Case "Department"
					If vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value = -1 Then
						rstrGLCodeEvent = vrstCompanyTotals.Fields("strDepartmentGLCode").Value & strEventCode
					Else
						' When lngGLCodeCompanyLength is not -1, the length value itself is
						' prefixed. With length 2, department "SAL" and event "7000" the result is
						' "2SAL7000"; with -1 it is "SAL7000".
						rstrGLCodeEvent = vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value & vrstCompanyTotals.Fields("strDepartmentGLCode").Value & strEventCode
					End If
					
				Case "Division"
					
					If vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value = -1 Then
						rstrGLCodeEvent = vrstCompanyTotals.Fields("strDivisionGLCode").Value & strEventCode
					Else
						rstrGLCodeEvent = vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value & vrstCompanyTotals.Fields("strDivisionGLCode").Value & strEventCode
					End If
					
				Case "Location"
					
					If vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value = -1 Then
						rstrGLCodeEvent = vrstCompanyTotals.Fields("strLocationGLCode").Value & strEventCode
					Else
						rstrGLCodeEvent = vrstCompanyTotals.Fields("lngGLCodeCompanyLength").Value & vrstCompanyTotals.Fields("strLocationGLCode").Value & strEventCode
					End If
					
				Case Else
					rstrGLCodeEvent = strEventCode
					
			End Select
		Else
			rstrGLCodeEvent = strEventCode
		End If
		' -1 is the numeric form of True.
		BuildGLCode = -1
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildGLCode"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' The small Build* helpers from here on each set a fixed Description, the Amount and the
	''' category index in GLTypeEvent on the shared entry, and return -1. Callers such as
	''' InsertTempGLCodes usually overwrite the Description with the ledger text and the GLTypeEvent
	''' with the event code before inserting.
	''' </summary>
	Public Function BuildNetPay(ByVal vdblNetPay As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "Net Pay"
		robjTempGLCode.Amount = vdblNetPay
		robjTempGLCode.GLTypeEvent = NetPay
		
		BuildNetPay = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildNetPay"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildTaxCredits(ByVal vdblTaxCredits As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "Tax Credits"
		robjTempGLCode.Amount = vdblTaxCredits
		robjTempGLCode.GLTypeEvent = TaxCredits
		
		BuildTaxCredits = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildTaxCredits"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildERPension(ByVal vdblERPension As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		
		robjTempGLCode.Description = "Employer Pension"
		robjTempGLCode.Amount = vdblERPension
		robjTempGLCode.GLTypeEvent = ERPension
		
		BuildERPension = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildERPension"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildEEPension(ByVal vdblEEPension As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		
		robjTempGLCode.Description = "Employee Pension"
		robjTempGLCode.Amount = vdblEEPension
		robjTempGLCode.GLTypeEvent = EEPension
		
		BuildEEPension = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildEEPension"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Net employee NI is dblNIEE less the refund and the rebate, passed through FormatString with
	''' a two-decimal pattern before it is stored. Example: 120.00 - 15.00 - 5.00 gives 100.00.
	''' </summary>
	Public Function BuildNIEE(ByVal vdblNIEE As Double, ByRef robjTempGLCode As clsTempGLCode, ByVal vdblNIEERefund As Double, ByVal vdblNIEERebate As Double) As Double
		
		On Error GoTo ErrLabel
		
		
		
		robjTempGLCode.Description = "Net Employee NI"
		robjTempGLCode.Amount = FormatString(vdblNIEE - vdblNIEERefund - vdblNIEERebate, "################0.00")
		robjTempGLCode.GLTypeEvent = NetEENI
		
		BuildNIEE = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildNIEE"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildNIER(ByVal vdblNIER As Double, ByRef robjTempGLCode As clsTempGLCode, ByVal vdblNIERRefund As Double, ByVal vdblNIERRebate As Double) As Double
		
		On Error GoTo ErrLabel
		
		
		
		robjTempGLCode.Description = "Net Employer NI"
		robjTempGLCode.Amount = FormatString(vdblNIER - vdblNIERRefund - vdblNIERRebate, "################0.00")
		' Employer NI is tagged with the NetEENI index, the same value NetNIER holds, so either
		' name reaches it.
		robjTempGLCode.GLTypeEvent = NetEENI
		
		BuildNIER = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildNIER"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildTax(ByVal vdblTax As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		
		
		robjTempGLCode.Description = "Tax Paid"
		robjTempGLCode.Amount = vdblTax
		robjTempGLCode.GLTypeEvent = Tax
		
		BuildTax = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildTax"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildSLoan(ByVal vdblSLoan As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		
		
		robjTempGLCode.Description = "Student Loan"
		robjTempGLCode.Amount = vdblSLoan
		robjTempGLCode.GLTypeEvent = SLoan
		
		BuildSLoan = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildSLoan"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildCFRound(ByVal vdblCFRound As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		
		
		robjTempGLCode.Description = "CF Round"
		robjTempGLCode.Amount = vdblCFRound
		robjTempGLCode.GLTypeEvent = CFRound
		
		BuildCFRound = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildCFRound"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildBFRound(ByVal vdblBFRound As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		
		
		robjTempGLCode.Description = "BF Round"
		robjTempGLCode.Amount = vdblBFRound
		robjTempGLCode.GLTypeEvent = BFRoundPay
		
		BuildBFRound = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildBFRound"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildSAP(ByVal vdblSAP As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "SAP"
		robjTempGLCode.Amount = vdblSAP
		robjTempGLCode.GLTypeEvent = AdoptionPay
		
		BuildSAP = -1
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildSAP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildSPP(ByVal vdblSPP As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "SPP"
		robjTempGLCode.Amount = vdblSPP
		robjTempGLCode.GLTypeEvent = PaternityPay
		
		
		BuildSPP = -1
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildSPP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildSSP(ByVal vdblSSP As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "SSP"
		robjTempGLCode.Amount = vdblSSP
		robjTempGLCode.GLTypeEvent = SickPay
		
		BuildSSP = -1
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildSSP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function BuildSMP(ByVal vdblSMP As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "SMP"
		robjTempGLCode.Amount = vdblSMP
		robjTempGLCode.GLTypeEvent = MaternityPay
		
		BuildSMP = -1
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildSMP"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Unlike the other helpers, this one also sets Hours and sets no Description, so the caller's
	''' Description stays.
	''' </summary>
	Public Function BuildBasicPay(ByVal vdblAmount As Double, ByRef robjTempGLCode As clsTempGLCode, ByVal vdblHours As Double) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Amount = vdblAmount
		robjTempGLCode.Hours = vdblHours
		robjTempGLCode.GLTypeEvent = BasicPay
		
		BuildBasicPay = -1
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildBasicPay"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	
	''' <summary>
	''' Tagged with the HolidaysTaken index, which BuildIndexes places four above the last
	''' payment-method index.
	''' </summary>
	Public Function BuildHol(ByVal vdblAmount As Double, ByRef robjTempGLCode As clsTempGLCode) As Double
		
		On Error GoTo ErrLabel
		
		robjTempGLCode.Description = "Holiday Days Taken"
		robjTempGLCode.Amount = vdblAmount
		robjTempGLCode.GLTypeEvent = HolidaysTaken
		
		BuildHol = -1
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildHol"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Fills the entry from one AEO row and reports whether the row's lngPKLUAEO is among the keys
	''' numbered by BuildAEOIndexes. Description, Amount and the admin charge come from the row.
	''' GLCodeEvent and FullGLCode change only when a code is passed, and GLTypeEvent only when the
	''' key is known.
	''' </summary>
	Public Function BuildAEOs(ByRef robjTempGLCode As clsTempGLCode, ByVal vrstPayAEO As ADODB.Recordset, ByVal vstrGLCodeEvent As String, Optional ByRef rdblAdminCharge As Double = 0) As Boolean
		
		On Error GoTo ErrLabel
		
		Dim lngFound As Boolean
		lngFound = False
		
		Dim i As Integer
		
		' The bound is AEOs.Count while the test reads AEOPKs. Both are filled together, so the
		' counts match, but AEOs must not be Nothing, which requires BuildIndexes to have found at
		' least one AEO.
		For i = 1 To Me.AEOs.Count
			
			If Me.AEOPKs.Item(i) = vrstPayAEO.Fields("lngPKLUAEO").Value Then
				lngFound = True
				Exit For
			End If
		Next i
		
		If vstrGLCodeEvent <> "" Then
			robjTempGLCode.GLCodeEvent = vstrGLCodeEvent
			robjTempGLCode.FullGLCode = vstrGLCodeEvent
		End If
		robjTempGLCode.Description = vrstPayAEO.Fields("strDescription").Value
		robjTempGLCode.Amount = vrstPayAEO.Fields("dblAmount").Value
		' dblAdminCharge exists only in recordsets from BuildrstPayAEO, which adds it to the
		' SELECT list.
		rdblAdminCharge = vrstPayAEO.Fields("dblAdminCharge").Value
		
		If lngFound Then
			If vstrGLCodeEvent = "" Then
				' An empty code is stored as "0", so GLTypeEvent holds numeric text that CDbl in
				' UpdateTempGlCodes can convert.
				vstrGLCodeEvent = 0
			End If
			robjTempGLCode.GLTypeEvent = vstrGLCodeEvent
		End If
		
		
		BuildAEOs = lngFound
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildAEOs"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Fills the entry from one addition row with its amount, GL code, department and description.
	''' When the addition's department loads, the full code is built against that department's GL
	''' code. The method returns whether the row's "&lt;PK&gt;~&lt;department&gt;" key was already
	''' in Additions and appends the key either way, so a repeat of the same addition and department
	''' reports True.
	''' </summary>
	Public Function BuildAdditions(ByRef robjTempGLCode As clsTempGLCode, ByVal vrstPayAddition As ADODB.Recordset, ByVal vrstCompanyTotals As ADODB.Recordset, ByVal vstrSalaryExchangeGLCode As String) As Boolean
		
		Dim i As Integer
		Dim objDepartments As clsDepartments
		
		Dim strGLCodeDepartment As String
		
		Dim strGLCodeEvent As String
		Dim strGLCode As String
		Dim strFullGLCode As String = ""
		Dim strEventCode As String = ""
		strGLCode = ""
		
		On Error GoTo ErrLabel
		
		Dim lngFound As Boolean
		lngFound = False
		
		' Additions is Nothing until the first BuildAdditionIndexes call, so the first row on a
		' fresh instance reports not found.
		If Not Me.Additions Is Nothing Then
			For i = 1 To Me.Additions.Count
				
				' The key joins lngPKAdditionDeduction and lngFKDepartment with "~", so the same
				' addition in two departments yields two keys, such as "12~3" and "12~4".
				If Me.Additions.Item(i) = CStr(vrstPayAddition.Fields("lngPKAdditionDeduction").Value & "~" & vrstPayAddition.Fields("lngFKDepartment").Value) Then
					lngFound = True
					Exit For
				End If
			Next i
		End If
		Call BuildAdditionIndexes(vrstPayAddition.Fields("lngPKAdditionDeduction").Value & "~" & vrstPayAddition.Fields("lngFKDepartment").Value)
		' A positive grossed-up amount wins over the plain amount, and zero or negative falls back
		' to dblAmount. Example: dblGrossedUpAmount 125.00 and dblAmount 100.00 give 125.00.
		If vrstPayAddition.Fields("dblGrossedUpAmount").Value > 0 Then
			robjTempGLCode.Amount = vrstPayAddition.Fields("dblGrossedUpAmount").Value
		Else
			robjTempGLCode.Amount = vrstPayAddition.Fields("dblAmount").Value
		End If
		If lngFound Then
			strGLCodeDepartment = Me.Additions.Item(i)
		End If
		' Salary-exchange additions are posted to the code the caller supplies instead of the
		' addition's own strGLCode.
		If vrstPayAddition.Fields("blnSalaryExchange").Value = True Then
			robjTempGLCode.GLCodeEvent = vstrSalaryExchangeGLCode
			strGLCodeEvent = robjTempGLCode.GLCodeEvent
		Else
			If Not IsDBNull(vrstPayAddition.Fields("strGLCode").Value) Then
				robjTempGLCode.GLCodeEvent = vrstPayAddition.Fields("strGLCode").Value
				strGLCodeEvent = robjTempGLCode.GLCodeEvent
			Else
				' With no GL code on the row, the event code passed to BuildGLCode is empty.
				' GLCodeEvent, and the description lookup below, still use the code the entry held
				' from its previous row until BuildGLCode's result replaces it.
				strGLCodeEvent = ""
			End If
			
		End If
		If Not IsDBNull(vrstPayAddition.Fields("strShortCode").Value) Then
			robjTempGLCode.DepartmentName = vrstPayAddition.Fields("strShortCode").Value
		End If
		robjTempGLCode.FKDepartment = vrstPayAddition.Fields("lngFKDepartment").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		objDepartments = New clsDepartments
		
		' When the department loads, its DepartmentGLCode overrides the totals row's department
		' segment in BuildGLCode. Otherwise strGLCode stays empty and the totals row's
		' strDepartmentGLCode is used, and an empty DepartmentGLCode falls back the same way.
		If gobjVELRERIX.TorteTecSelectEntity("Department", robjTempGLCode.FKDepartment, objDepartments) Then
			strGLCode = objDepartments.Item(1).DepartmentGLCode
		End If
		
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, strGLCodeEvent, strEventCode, strGLCode)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strEventCode
		
		BuildAdditions = lngFound
		
		
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildAdditions"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Fills the entry from one deduction row and reports whether its lngPKAdditionDeduction is
	''' among the keys numbered by BuildDeductionIndexes. GLCodeEvent, Description, FullGLCode and
	''' Amount are set. GLTypeEvent is left untouched, so an inserted row carries whatever value the
	''' entry held before unless the caller sets it.
	''' </summary>
	Public Function BuildDeductions(ByRef robjTempGLCode As clsTempGLCode, ByVal vrstPayDeduction As ADODB.Recordset, ByVal vrstCompanyTotals As ADODB.Recordset) As Boolean
		
		Dim i As Integer
		Dim strFullGLCode As String
		Dim strGLCodeEvent As String
		
		strFullGLCode = ""
		strGLCodeEvent = ""
		
		On Error GoTo ErrLabel
		
		Dim lngFound As Boolean
		lngFound = False
		
		' Reads Deductions.Count, so BuildIndexes must have found at least one deduction; the key
		' test reads the parallel DeductionPKs.
		For i = 1 To Me.Deductions.Count
			
			If Me.DeductionPKs.Item(i) = vrstPayDeduction.Fields("lngPKAdditionDeduction").Value Then
				lngFound = True
				Exit For
			End If
		Next i
		
		
		robjTempGLCode.GLCodeEvent = vrstPayDeduction.Fields("strGLCode").Value
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		
		Call BuildGLCode(strFullGLCode, vrstCompanyTotals, vrstPayDeduction.Fields("strGLCode").Value, strGLCodeEvent)
		robjTempGLCode.FullGLCode = strFullGLCode
		robjTempGLCode.GLCodeEvent = strGLCodeEvent
		' Example: a deduction of 25.00 is stored as -25.00 when either flag is set and as 25.00
		' otherwise; InsertPayDeductionsRS then sums the signed values.
		If gobjGlobalData.Sage50Export Or gobjGlobalData.GLCodeNegateDeduction Then 'deductions should be negative when exporting to Sage50
			robjTempGLCode.Amount = -(vrstPayDeduction.Fields("dblAmount").Value)
		Else
			robjTempGLCode.Amount = vrstPayDeduction.Fields("dblAmount").Value
		End If
		BuildDeductions = lngFound
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildDeductions"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Fills the entry from one payment-method row and adds its dblNetPay onto rdblNetPay. It
	''' returns whether lngPKLUPaymentMethod is among the numbered methods, in which case
	''' GLTypeEvent gets that method's index. The GL code is chosen by method name from the row's
	''' expNetPay*GLCode fields.
	''' </summary>
	Public Function BuildPayMethods(ByRef robjTempGLCode As clsTempGLCode, ByVal vrstPayMethod As ADODB.Recordset, ByVal vrstCompanyTotals As ADODB.Recordset, ByRef rdblNetPay As Double) As Boolean
		
		Dim i As Integer
		
		Dim strFullGLCode As String
		Dim strGLCodeEvent As String
		
		strFullGLCode = ""
		strGLCodeEvent = ""
		
		On Error GoTo ErrLabel
		
		Dim lngFound As Boolean
		lngFound = False
		
		For i = 1 To Me.PayMethPKs.Count
			
			If Me.PayMethPKs.Item(i) = vrstPayMethod.Fields("lngPKLUPaymentMethod").Value Then
				lngFound = True
				Exit For
			End If
		Next i
		
		' The "Net Pay - " text serves only as a key for the Select Case below; the final
		' Description comes from the ledger lookup at the end.
		robjTempGLCode.Description = "Net Pay - " & vrstPayMethod.Fields("strPaymentMethod").Value
		robjTempGLCode.Amount = vrstPayMethod.Fields("dblNetPay").Value
		rdblNetPay = rdblNetPay + vrstPayMethod.Fields("dblNetPay").Value
		If lngFound Then
			' i still holds the matching position because the loop exited early.
			robjTempGLCode.GLTypeEvent = Me.PayMeth.Item(i)
		End If
		Select Case robjTempGLCode.Description
			
			Case "Net Pay - Cash"
				robjTempGLCode.GLCodeEvent = vrstPayMethod.Fields("expNetPayCashGLCode").Value
				robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			Case "Net Pay - Cheque"
				robjTempGLCode.GLCodeEvent = vrstPayMethod.Fields("expNetPayChequeGLCode").Value
				robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			Case "Net Pay - Giro"
				robjTempGLCode.GLCodeEvent = vrstPayMethod.Fields("expNetPayBankGiroGLCode").Value
				robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			Case "Net Pay - BOBS"
				robjTempGLCode.GLCodeEvent = vrstPayMethod.Fields("expNetPayBobsGLCode").Value
				robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			Case "Net Pay - Autopay"
				robjTempGLCode.GLCodeEvent = vrstPayMethod.Fields("expNetPayAutopayGLCode").Value
				robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			Case "Net Pay - BACS"
				robjTempGLCode.GLCodeEvent = vrstPayMethod.Fields("expNetPayBacsGLCode").Value
				robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
			' These four methods get an empty code, so BuildGLCode is skipped and
			' InsertPayMethodRS does not insert them.
			Case "Net Pay - Faxpay"
				robjTempGLCode.GLCodeEvent = ""
			Case "Net Pay - Telepay"
				robjTempGLCode.GLCodeEvent = ""
			Case "Net Pay - Pay Flow"
				robjTempGLCode.GLCodeEvent = ""
			Case "Net Pay - N/A"
				robjTempGLCode.GLCodeEvent = ""
			' Any other method name leaves GLCodeEvent as the entry already held it, so such a row
			' keeps the previous row's code.
			Case Else
			
		End Select
		If robjTempGLCode.GLCodeEvent <> "" Then
			Call BuildGLCode(strFullGLCode, vrstCompanyTotals, robjTempGLCode.GLCodeEvent, strGLCodeEvent)
			robjTempGLCode.FullGLCode = strFullGLCode
			robjTempGLCode.GLCodeEvent = strGLCodeEvent
		End If
		
		' Description is looked up from the final event code, which matches only a ledger entry
		' with exactly that code; an empty code gives an empty description.
		robjTempGLCode.Description = GetGLCodeDescriptionFromGLCode(robjTempGLCode.GLCodeEvent)
		
		BuildPayMethods = lngFound
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.BuildPayMethods"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Scans the whole collection for an exact match without stopping at the first hit, and returns
	''' -1 when found and 0 otherwise, as a Double. A Nothing collection returns 0.
	''' </summary>
	Public Function DoesGlCodeExist(ByVal vcolGLCodes As Collection, ByVal vstrGLCode As String) As Double
		
		On Error GoTo ErrLabel
		
		Dim blnFound As Boolean
		blnFound = False
		
		Dim lngLoop As Integer
		
		If Not vcolGLCodes Is Nothing Then
			For lngLoop = 1 To vcolGLCodes.Count
				
				If vcolGLCodes.Item(lngLoop) = vstrGLCode Then blnFound = True
				
			Next 
			
		End If
		
		DoesGlCodeExist = CLng(blnFound)
		
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.DoesGlCodeExist"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Writes Left(vstrGLCode, vlngGLCodeLength) into the ByRef slot chosen by vlngGLCodePosition;
	''' a position outside 0 to 4 leaves every slot unchanged. Example: position 2 and length 4 put
	''' "7000" from "70001" into rstrPos2, and a code shorter than the length is kept whole. A
	''' negative length makes Left raise an ArgumentException, which the handler re-raises.
	''' </summary>
	Public Function SetPosStrings(ByVal vlngGLCodePosition As Integer, ByVal vlngGLCodeLength As Integer, ByVal vstrGLCode As String, ByRef rstrPos0 As String, ByRef rstrPos1 As String, ByRef rstrPos2 As String, ByRef rstrPos3 As String, ByRef rstrPos4 As String) As Boolean
		
		On Error GoTo ErrLabel
		
		If vlngGLCodePosition = 0 Then
			rstrPos0 = Left(vstrGLCode, vlngGLCodeLength)
		ElseIf vlngGLCodePosition = 1 Then 
			rstrPos1 = Left(vstrGLCode, vlngGLCodeLength)
		ElseIf vlngGLCodePosition = 2 Then 
			rstrPos2 = Left(vstrGLCode, vlngGLCodeLength)
		ElseIf vlngGLCodePosition = 3 Then 
			rstrPos3 = Left(vstrGLCode, vlngGLCodeLength)
		ElseIf vlngGLCodePosition = 4 Then 
			rstrPos4 = Left(vstrGLCode, vlngGLCodeLength)
		End If
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.SetPosStrings"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Returns the GLDescription of the current company's general-ledger entry whose GLCode equals
	''' vstrGLCode. When the select fails or nothing matches, it returns an empty string. The ledger
	''' is queried again on every call, and InsertTempGLCodes calls this for nearly every row it
	''' writes.
	''' </summary>
	Public Function GetGLCodeDescriptionFromGLCode(ByVal vstrGLCode As String) As String
		
		On Error GoTo ErrLabel
		
		Dim objGeneralLedgers As clsGeneralLedgers
		Dim objGeneralLedger As clsGeneralLedger
		Dim strGLCodeDescription As String
		strGLCodeDescription = ""
		
		objGeneralLedgers = New clsGeneralLedgers
		
		If gobjVELRERIX.TorteTecSelectEntityByFK("GeneralLedger", "Company", gobjGlobalData.CurrentCompany.PKCompany, objGeneralLedgers, "") Then
			
			For	Each objGeneralLedger In objGeneralLedgers.CollectionObj
				' The first entry whose GLCode equals the code wins.
				If vstrGLCode = objGeneralLedger.GLCode Then
					strGLCodeDescription = objGeneralLedger.GLDescription
					Exit For
				End If
			Next objGeneralLedger
			
		End If
		
		objGeneralLedgers = Nothing
		objGeneralLedger = Nothing
		
		GetGLCodeDescriptionFromGLCode = strGLCodeDescription
		
		Exit Function
		
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "clsGLCodeEvent.GetGLCodeDescriptionFromGLCode"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
End Class
