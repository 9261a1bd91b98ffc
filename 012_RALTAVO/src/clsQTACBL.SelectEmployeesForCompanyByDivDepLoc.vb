' Runs parameterised stored procedures on the mcnnTorteTec connection. Most of them fetch a
' company's employees, filtered by a division, department or location ID, or by a payment-mode
' flag; one runs the irregular-payment update for a company. Each select method builds a read-only
' keyset recordset and a stored-procedure command, appending the input parameters in the order the
' procedure expects. It hands both to mobjTalmevikDA.TalmevikGetRecordset, and only on success
' does it pass the recordset to CopyRstToCollForEmployee to fill the caller's clsEmployees. The
' update method executes through TalmevikExecuteCommand and reports False when no rows changed.
' Every method shares one error path: runtime errors jump to ErrTrap, which relabels errors
' sourced from this application with the class and routine name and then re-raises them.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Data.SqlClient


Partial Public Class clsQTACBL
 
  ''' <summary>
  ''' Fills rcolEmployees from qrySelectEmployeesForCompanyDep for one company and department. It
  ''' returns True only when both the fetch and the copy report success. When the fetch fails, the
  ''' collection is not touched here, and runtime errors reach the caller as raised errors rather
  ''' than as a False result.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyDep(vlngFKCompany As Integer, _
                                       vlngFKDepartment As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns the employees for the specified company and department
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyDep"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    ' From here on, any runtime error, including one raised inside the data-access calls,
    ' transfers control to ErrTrap.
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      ' The cursor location comes from the class-wide CursorLocationProperty, so every query in
      ' this class opens recordsets the same way. A keyset cursor with a read-only lock gives a
      ' scrollable result that cannot write changes back.
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    ' CommandTimeout is in seconds, and CInt rounds TimeDelay to a whole number, so 30.5 becomes
    ' 30. A value outside Integer range raises an overflow that lands in ErrTrap.
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDep"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      ' For stored procedures, ADO binds appended parameters by position unless named binding is
      ' switched on. The company ID must therefore go first and the department ID second to match
      ' the procedure. Size 0 is acceptable for a fixed-length integer.
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      .Parameters.Append(.CreateParameter("lngFKDepartment:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDepartment))
    End With ' objCommand
    
    ' The command is executed into the recordset configured above. Every select in this class
    ' passes 1 as the third argument.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    ' Setting these to Nothing drops only this method's references. rcolEmployees is ByRef and
    ' keeps whatever CopyRstToCollForEmployee put into it.
    objCommand = Nothing
    rstEmployees = Nothing
    ' Returning here keeps the success path from running on into ErrTrap, which would re-raise
    ' whatever Err currently holds.
    Return blnOK

ErrTrap:
    ' Err is captured first so that nothing else in the handler can reset it before it is read.
    Dim perrTorteTecSelectEmployeesForCompanyDep As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyDep
      ' Errors raised by this application carry its title as Source, and the comparison ignores
      ' case. Such errors are relabelled "clsQTACBL.TorteTecSelectEmployeesForCompanyDep" so the
      ' caller can see which routine failed. Errors from ADO or other components keep their own
      ' source.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL." & cstrRoutine
      End If
      ' Re-raising with the original number and description sends the failure up the call stack.
      ' The function's False result therefore means only that a call reported failure, not that an
      ' exception occurred.
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyDep
  End Function
  
  ''' <summary>
  ''' Works the same way as the department query, but filters by location through
  ''' qrySelectEmployeesForCompanyLoc. The result is True only when the fetch and the copy into
  ''' rcolEmployees both succeed.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyLoc(vlngFKCompany As Integer, _
                                       vlngFKLocation As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns the employees for the specified company and location
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyLoc"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      ' The cursor setup matches every other select here, so CopyRstToCollForEmployee always
      ' receives the same kind of recordset.
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    ' The timeout is shared with the rest of the class through TimeDelay, so one setting governs
    ' how long every query may run.
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyLoc"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' The location ID must be the second positional parameter, directly after the company ID,
      ' because binding is by order rather than by the name string.
      .Parameters.Append(.CreateParameter("lngFKLocation:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKLocation))
    End With ' objCommand
    
    ' If the fetch reports failure, the copy is skipped and False is returned with rcolEmployees
    ' left as the caller passed it.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    ' The handler captures Err before inspecting it, the same as in the other routines.
    Dim perrTorteTecSelectEmployeesForCompanyLoc As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyLoc
      ' Only errors whose Source equals the application title are renamed to this routine, so
      ' errors from external components keep their origin.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL." & cstrRoutine
      End If
      ' The error is raised again unchanged in number and description, so callers must handle it
      ' themselves.
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyLoc
  End Function
  
  ''' <summary>
  ''' Fetches the full employee field set for a company through
  ''' qrySelectEmployeesForCompanyAllFields. The second argument is a True/False mode flag, and the
  ''' procedure alone decides how that flag shapes the rows. The rows still pass through the same
  ''' CopyRstToCollForEmployee used by the narrower queries.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyAllFields(vlngFKCompany As Integer, _
                                       vblnQPayMode As Boolean, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns all the fields for the employees of a specified company
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyAllFields"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    ' TimeDelay is converted the same way as elsewhere, and a conversion error goes to ErrTrap
    ' rather than being returned as False.
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyAllFields"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' This flag is sent as adBoolean, not as an integer like every other filter in the class.
      ' Changing its type or its position after the company ID would alter what the procedure
      ' receives.
      .Parameters.Append(.CreateParameter("blnQPayMode:", _
                                          ADODB.DataTypeEnum.adBoolean, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vblnQPayMode))
    End With ' objCommand
    
    ' The recordset is requested exactly as in the filtered queries, so only the procedure and its
    ' second parameter differ.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyAllFields As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyAllFields
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        ' For example, an application-raised error in this routine ends up with Source
        ' "clsQTACBL.TorteTecSelectEmployeesForCompanyAllFields".
        .Source = "clsQTACBL." & cstrRoutine
      End If
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyAllFields
  End Function
  
  ''' <summary>
  ''' Filters on all three keys at once through qrySelectEmployeesForCompanyDivDepLoc. The
  ''' positional order is company, division, department, location, and it must match the procedure's
  ''' declared parameter order.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyDivDepLoc(vlngFKCompany As Integer, _
                                       vlngFKDivision As Integer, _
                                       vlngFKDepartment As Integer, _
                                       vlngFKLocation As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns all the employees that satisfy the specified criteria
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyDivDepLoc"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      ' The read-only lock means the recordset serves only as a source for the copy into the
      ' collection.
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDivDepLoc"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' The division ID goes second here, ahead of department and location. Reordering these
      ' Append calls would shift every later value into the wrong procedure parameter.
      .Parameters.Append(.CreateParameter("lngFKDivision:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDivision))
      .Parameters.Append(.CreateParameter("lngFKDepartment:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDepartment))
      ' The location ID is the fourth and last parameter. Passing a location ID in the department
      ' slot, for example, would still run without error but would filter on the wrong key.
      .Parameters.Append(.CreateParameter("lngFKLocation:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKLocation))
    End With ' objCommand
    
    ' On failure the copy is skipped and False is returned.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyDivDepLoc As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyDivDepLoc
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        ' The routine name in the relabelled Source comes from cstrRoutine, so renaming the
        ' function also requires updating that constant.
        .Source = "clsQTACBL." & cstrRoutine
      End If
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyDivDepLoc
  End Function
  
  ''' <summary>
  ''' Filters by company, division and department through qrySelectEmployeesForCompanyDivDep. The
  ''' parameter order is company, division, department.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyDivDep(vlngFKCompany As Integer, _
                                       vlngFKDivision As Integer, _
                                       vlngFKDepartment As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns all the employees that satisfy the specified criteria
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyDivDep"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDivDep"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' The division ID goes before the department ID. The sibling
      ' TorteTecSelectEmployeesForCompanyDepDiv sends the same two keys in the opposite order to
      ' its own procedure.
      .Parameters.Append(.CreateParameter("lngFKDivision:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDivision))
      .Parameters.Append(.CreateParameter("lngFKDepartment:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDepartment))
    End With ' objCommand
    
    ' The outcome of this fetch decides whether CopyRstToCollForEmployee runs at all.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    ' Only the local references are released here; the collection passed in keeps its contents.
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyDivDep As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyDivDep
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL." & cstrRoutine
      End If
      ' Raising again here means a caller that checks only the Boolean result will not see the
      ' failure unless it also handles errors.
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyDivDep
  End Function
  
  ''' <summary>
  ''' Filters by company, division and location through qrySelectEmployeesForCompanyDivLoc. The
  ''' parameters are bound in that order.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyDivLoc(vlngFKCompany As Integer, _
                                       vlngFKDivision As Integer, _
                                       vlngFKLocation As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns the employees for the specified company, division and location
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyDivLoc"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDivLoc"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' The division ID is second and the location ID third, matching the argument order of this
      ' function's signature.
      .Parameters.Append(.CreateParameter("lngFKDivision:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDivision))
      .Parameters.Append(.CreateParameter("lngFKLocation:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKLocation))
    End With ' objCommand
    
    ' The same fetch-then-copy sequence as the other selects is used, so the Boolean result has
    ' the same meaning.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyDivLoc As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyDivLoc
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        ' Errors from this application are tagged with this routine's name; others pass through
        ' with their original source.
        .Source = "clsQTACBL." & cstrRoutine
      End If
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyDivLoc
  End Function
  
  ''' <summary>
  ''' Takes the department ID before the division ID and calls qrySelectEmployeesForCompanyDepDiv,
  ''' which receives them in that order. For example, a call with 5, 7, 3 sends company 5,
  ''' department 7 and then division 3. That differs from TorteTecSelectEmployeesForCompanyDivDep,
  ''' where the second value is the division.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyDepDiv(vlngFKCompany As Integer, _
                                       vlngFKDepartment As Integer, _
                                       vlngFKDivision As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns the employees for the specified company, division and department
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyDepDiv"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDepDiv"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' The department ID occupies the second position here. Keep this Append before the division
      ' one to match the procedure.
      .Parameters.Append(.CreateParameter("lngFKDepartment:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDepartment))
      .Parameters.Append(.CreateParameter("lngFKDivision:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDivision))
    End With ' objCommand
    
    ' On failure the copy is skipped and False is returned.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyDepDiv As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyDepDiv
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        ' The Source becomes "clsQTACBL.TorteTecSelectEmployeesForCompanyDepDiv" only for errors
        ' raised within this application.
        .Source = "clsQTACBL." & cstrRoutine
      End If
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyDepDiv
  End Function
  
  ''' <summary>
  ''' Filters by company, department and location through qrySelectEmployeesForCompanyDepLoc. The
  ''' parameters are bound in the same order as the function's arguments.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyDepLoc(vlngFKCompany As Integer, _
                                       vlngFKDepartment As Integer, _
                                       vlngFKLocation As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns the employees for the specified company, department and location
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyDepLoc"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDepLoc"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' The department ID is second and the location ID third. The sibling
      ' TorteTecSelectEmployeesForCompanyLocDep sends these two keys in reverse order.
      .Parameters.Append(.CreateParameter("lngFKDepartment:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDepartment))
      .Parameters.Append(.CreateParameter("lngFKLocation:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKLocation))
    End With ' objCommand
    
    ' Whether the copy runs depends on this call's success flag.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyDepLoc As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyDepLoc
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL." & cstrRoutine
      End If
      ' The original error number is kept, so callers can still test for specific ADO or
      ' application errors.
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyDepLoc
  End Function
  
  ''' <summary>
  ''' Takes the location ID before the division ID and calls qrySelectEmployeesForCompanyLocDiv with
  ''' them in that order. It mirrors TorteTecSelectEmployeesForCompanyDivLoc with the two keys
  ''' swapped.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyLocDiv(vlngFKCompany As Integer, _
                                       vlngFKLocation As Integer, _
                                       vlngFKDivision As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns the employees for the specified company, location and division
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyLocDiv"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyLocDiv"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' Location comes second here. Swapping this Append with the division one would send each ID
      ' into the other's slot.
      .Parameters.Append(.CreateParameter("lngFKLocation:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKLocation))
      .Parameters.Append(.CreateParameter("lngFKDivision:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDivision))
    End With ' objCommand
    
    ' On failure the copy is skipped and False is returned.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyLocDiv As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyLocDiv
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        ' The relabelled Source names this routine so errors can be told apart from those of the
        ' similar DivLoc query.
        .Source = "clsQTACBL." & cstrRoutine
      End If
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyLocDiv
  End Function
  
  ''' <summary>
  ''' Runs qryUpdateEmployeeIrregularPayment for one company and reports whether it changed
  ''' anything. No recordset is involved; the result depends on the execute call's success flag and
  ''' the number of rows it reports as affected.
  ''' </summary>
  Public Function TorteTecUpdateEmployeeIrregularPayment(vlngFKCompany As Integer) As Boolean
    ' Purpose : Sets the irregular payments for all the employees of a company to false
    Const cstrRoutine As String = "TorteTecUpdateEmployeeIrregularPayment"

    Dim objCommand As ADODB.Command
    ' This count is passed to TalmevikExecuteCommand and read afterwards as the number of rows the
    ' update touched.
    Dim lngRecordsAffected As Integer
    Dim blnOK As Boolean

    On Error GoTo ErrTrap

    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    ' The same class-wide timeout applies to this update as to the selects.
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .CommandText = "qryUpdateEmployeeIrregularPayment"
      ' The company ID is the only parameter, so the procedure's scope is set entirely by this
      ' value.
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
    End With ' objCommand

    ' Execute the command.
    blnOK = mobjTalmevikDA.TalmevikExecuteCommand(objCommand, lngRecordsAffected, "")
    
    ' Return true if data updated
    objCommand = Nothing
    ' Zero affected rows forces False even when the execute call reported success, for example
    ' when the procedure matches no rows for this company. With 12 rows affected, the result is
    ' whatever TalmevikExecuteCommand returned.
    If lngRecordsAffected = 0 Then blnOK = False
    Return blnOK

ErrTrap:
    Dim perrTorteTecUpdateEmployeeIrregularPayment As ErrObject = Err
    With perrTorteTecUpdateEmployeeIrregularPayment
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        ' Errors raised within this application are relabelled with this routine's name before
        ' being passed on.
        .Source = "clsQTACBL." & cstrRoutine
      End If
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecUpdateEmployeeIrregularPayment
  End Function
  
  ''' <summary>
  ''' Takes the location ID before the department ID and calls qrySelectEmployeesForCompanyLocDep
  ''' with them in that order. It mirrors TorteTecSelectEmployeesForCompanyDepLoc with the two keys
  ''' swapped.
  ''' </summary>
  Public Function TorteTecSelectEmployeesForCompanyLocDep(vlngFKCompany As Integer, _
                                       vlngFKLocation As Integer, _
                                       vlngFKDepartment As Integer, _
                                       ByRef rcolEmployees As clsEmployees) As Boolean
    ' Purpose : Returns all the employees that satisfy the specified criteria
    Const cstrRoutine As String = "TorteTecSelectEmployeesForCompanyLocDep"

    Dim lngCount As Integer
    Dim objCommand As ADODB.Command
    Dim blnOK As Boolean
    Dim rstEmployees As ADODB.Recordset
    
    On Error GoTo ErrTrap
    
    lngCount = 0

    ' Return all the employees satisfying the conditions
    rstEmployees = New ADODB.Recordset
    With rstEmployees
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With
    
    ' Set up the ADO command object.
    objCommand = New ADODB.Command
    objCommand.CommandTimeout = CInt(TimeDelay)
    With objCommand
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyLocDep"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKCompany))
      ' Location is second and department third. Binding is positional, so this order must match
      ' the procedure's declared order.
      .Parameters.Append(.CreateParameter("lngFKLocation:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKLocation))
      .Parameters.Append(.CreateParameter("lngFKDepartment:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, _
                                          0, _
                                          vlngFKDepartment))
    End With ' objCommand
    
    ' The fetch result gates the copy into rcolEmployees, exactly as in the other selects.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(objCommand, rstEmployees, 1)
    ' Did the command work?
    If blnOK Then
      ' Yes - copy the data into the collection
      blnOK = CopyRstToCollForEmployee(rstEmployees, rcolEmployees)
    End If
    
    objCommand = Nothing
    rstEmployees = Nothing
    ' Returning here keeps the normal path out of ErrTrap.
    Return blnOK

ErrTrap:
    Dim perrTorteTecSelectEmployeesForCompanyLocDep As ErrObject = Err
    With perrTorteTecSelectEmployeesForCompanyLocDep
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL." & cstrRoutine
      End If
      ' The error is re-raised to the caller with its number and description unchanged.
      .Raise(.Number, .Source, .Description)
    End With ' perrTorteTecSelectEmployeesForCompanyLocDep
  End Function
  
End Class
