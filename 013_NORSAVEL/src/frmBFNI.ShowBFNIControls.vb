' Sets up and handles an array of B/F NI entry boxes with their labels. ShowBFNIControls takes a
' tax year string, rewrites the captions of the leading label slots and hides the unused box and
' label pairs above them, so the number of visible pairs matches that year. Events from the
' txtBFNI array use GetIndex to find the box that raised them. Edits set Dirty, entering a box
' calls SelectText, key presses are filtered through ValidDigit, and leaving a box calls
' FormatNumber_Renamed. Errors in ShowBFNIControls are raised again to its caller rather than
' handled here.
Partial Friend Class frmBFNI
    Inherits System.Windows.Forms.Form
    '--------------------------------------------------------------------------------
    'WARNING!!! DO NOT MODIFY ANY CODE IN THIS FILE. ANY CHANGES MADE TO THIS FILE
    'ARE LIKELY TO BE LOST.  INSTEAD USE THE BUSINESS LOGIC LAYER TO MODIFY THE CODE.
    '--------------------------------------------------------------------------------

    '--------------------------------------------------------------------------------
    'Function to show only BFNI_Controls which have meaning in this tax year.
    '--------------------------------------------------------------------------------
    Private Function ShowBFNIControls(ByVal vstrTaxYear As String) As Boolean
        ' Any runtime error in the Select jumps to ProcError, which always raises it again, so
        ' this function never absorbs a failure.
        On Error GoTo ProcError

        ' The result is set to True first and never changed. A failure leaves through Err.Raise
        ' instead of returning False, so callers get True on every normal return.
        ShowBFNIControls = True

        ' Cases match the exact "yyyy-yyyy" string. Any other value, such as an empty string or
        ' "2016-2017", falls to Case Else. Each branch captions labels from slot 0 upward and sets
        ' Visible False on every pair above the last captioned slot. Visible is never set True, so
        ' a pair hidden by an earlier call stays hidden.
        Select Case vstrTaxYear
            ' Seven pairs stay in use (slots 0 to 6). Slots 7 to 11 are hidden.
            Case "1996-1997", "1997-1998", "1998-1999"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F NI Earnings"
                _lblFormLabel_2.Text = "B/F Total NI"
                _lblFormLabel_3.Text = "B/F Employee NI"
                _lblFormLabel_4.Text = "B/F Employer NI"
                _lblFormLabel_5.Text = "B/F C/out Earns"
                _lblFormLabel_6.Text = "B/F C/out Cont"
                _txtBFNI_7.Visible = False
                _lblFormLabel_7.Visible = False
                _txtBFNI_8.Visible = False
                _lblFormLabel_8.Visible = False
                _txtBFNI_9.Visible = False
                _lblFormLabel_9.Visible = False
                _txtBFNI_10.Visible = False
                _lblFormLabel_10.Visible = False
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
            ' Eight slots are used. Earnings are split into three bands, so the totals move down
            ' to slots 4 to 6 and slot 7 holds the Er rebate.
            Case "1999-2000"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to ET Earnings"
                _lblFormLabel_3.Text = "B/F ET to UEL Earnings"
                _lblFormLabel_4.Text = "B/F Total NI"
                _lblFormLabel_5.Text = "B/F Employee NI"
                _lblFormLabel_6.Text = "B/F Employer NI"
                _lblFormLabel_7.Text = "B/F NI Er Rebate"
                _txtBFNI_8.Visible = False
                _lblFormLabel_8.Visible = False
                _txtBFNI_9.Visible = False
                _lblFormLabel_9.Visible = False
                _txtBFNI_10.Visible = False
                _lblFormLabel_10.Visible = False
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
            ' Ten slots are used, with four earnings bands split at EeT and ErT and both rebates
            ' at slots 8 and 9.
            Case "2000-2001"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to EeT Earnings"
                _lblFormLabel_3.Text = "B/F EeT to ErT Earnings"
                _lblFormLabel_4.Text = "B/F ErT to UEL Earnings"
                _lblFormLabel_5.Text = "B/F Total NI"
                _lblFormLabel_6.Text = "B/F Employee NI"
                _lblFormLabel_7.Text = "B/F Employer NI"
                _lblFormLabel_8.Text = "B/F NI Ee Rebate"
                _lblFormLabel_9.Text = "B/F NI Er Rebate"
                _txtBFNI_10.Visible = False
                _lblFormLabel_10.Visible = False
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
            ' Nine slots are used. The band captions are the same as 1999-2000, but slot 7 becomes
            ' the Ee rebate and slot 8 the Er rebate.
            Case "2001-2002", "2002-2003"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to ET Earnings"
                _lblFormLabel_3.Text = "B/F ET to UEL Earnings"
                _lblFormLabel_4.Text = "B/F Total NI"
                _lblFormLabel_5.Text = "B/F Employee NI"
                _lblFormLabel_6.Text = "B/F Employer NI"
                _lblFormLabel_7.Text = "B/F NI Ee Rebate"
                _lblFormLabel_8.Text = "B/F NI Er Rebate"
                _txtBFNI_9.Visible = False
                _lblFormLabel_9.Visible = False
                _txtBFNI_10.Visible = False
                _lblFormLabel_10.Visible = False
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
            ' Ten slots are used. "B/F Above UEL" at slot 4 pushes the totals to 5 to 7 and the
            ' rebates to 8 and 9.
            Case "2003-2004", "2004-2005", "2005-2006", "2006-2007", "2007-2008", "2008-2009"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to ET Earnings"
                _lblFormLabel_3.Text = "B/F ET to UEL Earnings"
                _lblFormLabel_4.Text = "B/F Above UEL"
                _lblFormLabel_5.Text = "B/F Total NI"
                _lblFormLabel_6.Text = "B/F Employee NI"
                _lblFormLabel_7.Text = "B/F Employer NI"
                _lblFormLabel_8.Text = "B/F NI Ee Rebate"
                _lblFormLabel_9.Text = "B/F NI Er Rebate"
                _txtBFNI_10.Visible = False
                _lblFormLabel_10.Visible = False
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
            ' Eleven slots are used, because the ET to UEL band is split at UAP. Only slot 11 is
            ' hidden.
            Case "2009-2010", "2010-2011"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to ET Earnings"
                _lblFormLabel_3.Text = "B/F ET to UAP Earnings"
                _lblFormLabel_4.Text = "B/F UAP to UEL Earnings"
                _lblFormLabel_5.Text = "B/F Above UEL"
                _lblFormLabel_6.Text = "B/F Total NI"
                _lblFormLabel_7.Text = "B/F Employee NI"
                _lblFormLabel_8.Text = "B/F Employer NI"
                _lblFormLabel_9.Text = "B/F NI Ee Rebate"
                _lblFormLabel_10.Text = "B/F NI Er Rebate"
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
            ' All twelve slots are captioned and none are hidden, so every pair keeps whatever
            ' visibility it already had.
            Case "2011-2012"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to ST Earnings"
                _lblFormLabel_3.Text = "B/F ST to PT Earnings"
                _lblFormLabel_4.Text = "B/F PT to UAP Earnings"
                _lblFormLabel_5.Text = "B/F UAP to UEL Earnings"
                _lblFormLabel_6.Text = "B/F Above UEL"
                _lblFormLabel_7.Text = "B/F Total NI"
                _lblFormLabel_8.Text = "B/F Employee NI"
                _lblFormLabel_9.Text = "B/F Employer NI"
                _lblFormLabel_10.Text = "B/F NI Ee Rebate"
                _lblFormLabel_11.Text = "B/F NI Er Rebate"
            ' All twelve slots are used. Only slots 2 to 4 depend on the global flag; slots 0, 1
            ' and 5 to 11 get the same captions either way.
            Case "2012-2013", "2013-2014", "2014-2015", "2015-2016"
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                ' When STGreaterThanPT is True, the band captions put PT before ST. Otherwise they
                ' put ST before PT, matching 2011-2012.
                If gobjGlobalData.STGreaterThanPT Then
                    _lblFormLabel_2.Text = "B/F LEL to PT Earnings"
                    _lblFormLabel_3.Text = "B/F PT to ST Earnings"
                    _lblFormLabel_4.Text = "B/F ST to UAP Earnings"

                Else
                    _lblFormLabel_2.Text = "B/F LEL to ST Earnings"
                    _lblFormLabel_3.Text = "B/F ST to PT Earnings"
                    _lblFormLabel_4.Text = "B/F PT to UAP Earnings"
                End If
                _lblFormLabel_5.Text = "B/F UAP to UEL Earnings"
                _lblFormLabel_6.Text = "B/F Above UEL"
                _lblFormLabel_7.Text = "B/F Total NI"
                _lblFormLabel_8.Text = "B/F Employee NI"
                _lblFormLabel_9.Text = "B/F Employer NI"
                _lblFormLabel_10.Text = "B/F NI Ee Rebate"
                _lblFormLabel_11.Text = "B/F NI Er Rebate"
            ' For example, "2016-2017" lands here. It gets nine slots with no UAP band and no
            ' rebate captions, so slots 9 to 11 are hidden.
            Case Else
                _lblFormLabel_0.Text = "B/F NI Pay TD"
                _lblFormLabel_1.Text = "B/F Up to LEL Earnings"
                _lblFormLabel_2.Text = "B/F LEL to PT Earnings"
                _lblFormLabel_3.Text = "B/F PT to ST Earnings"
                _lblFormLabel_4.Text = "B/F ST to UEL Earnings"
                _lblFormLabel_5.Text = "B/F Above UEL"
                _lblFormLabel_6.Text = "B/F Total NI"
                _lblFormLabel_7.Text = "B/F Employee NI"
                _lblFormLabel_8.Text = "B/F Employer NI"
                _txtBFNI_9.Visible = False
                _lblFormLabel_9.Visible = False
                _txtBFNI_10.Visible = False
                _lblFormLabel_10.Visible = False
                _txtBFNI_11.Visible = False
                _lblFormLabel_11.Visible = False
        End Select

' Normal completion falls through to here and exits before reaching the handler below.
ProcExit:
        Exit Function

ProcError:
        With Err
            ' Only a source equal to "NORSAVEL", in any case, is replaced by this procedure's
            ' name. A source set deeper down is passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBFNI.ShowBFNIControls"
            End If
            ' The original number and description are passed on unchanged, so the caller's handler
            ' receives the same error with at most Source rewritten.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub frmBFNI_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub txtBFNI_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles txtBFNI.TextChanged
        ' Any edit in any box of the array marks the form Dirty, whichever element raised the
        ' event.
        Dim Index As Short = txtBFNI.GetIndex(eventSender)

        Dirty = True

    End Sub

    ''' <summary>
    ''' On entry, the focused box is looked up by its index and passed to SelectText with 0.
    ''' </summary>
    Private Sub txtBFNI_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtBFNI.Enter
        Dim Index As Short = txtBFNI.GetIndex(eventSender)
        SelectText(txtBFNI(Index), 0)
    End Sub

    Private Sub txtBFNI_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtBFNI.KeyPress
        ' The typed character is converted to a code, run through ValidDigit, and written back.
        ' This lets ValidDigit either reject a key or replace it with another character.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtBFNI.GetIndex(eventSender)
        KeyAscii = ValidDigit(KeyAscii, True, True)

        eventArgs.KeyChar = Chr(KeyAscii)
        ' A code of 0 from ValidDigit marks the event Handled, so the TextBox does not insert the
        ' key. Any other code is inserted as the character in KeyChar.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtBFNI_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBFNI.Validating
        ' Cancel is read and written back without change, so this handler never keeps focus in the
        ' box.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = txtBFNI.GetIndex(eventSender)
        ' When focus leaves a box, that box and 2 are passed to FormatNumber_Renamed.
        Call FormatNumber_Renamed(txtBFNI(Index), 2)
        eventArgs.Cancel = Cancel
    End Sub
End Class
