' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support and FixedLengthString: the VB6
' helper functions that the upgraded code calls (VB6.Format and the others).

Imports System.Drawing
Imports System.Globalization
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

  Public Module Support

    ' Twips per pixel on the 96-dpi screen that the forms were laid out for.
    Private Const TWIPS_PER_PIXEL As Double = 1440 / 96

    ''' <summary>Formats as VB6's Format did: "@"/"!" string styles, VB6 date styles (mm is the month
    ''' unless it follows an hour or precedes seconds, hh is the 24-hour clock without AM/PM), and
    ''' numbers; text that reads as a number or a date is formatted as one.</summary>
    Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "", Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
      If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
      If Style = "" Then Return CStr(Expression)
      If Style.IndexOfAny("@&".ToCharArray()) >= 0 Then Return FormatText(CStr(Expression), Style)
      Dim blnDateStyle As Boolean = Style.IndexOfAny("dDyYhHnNsS".ToCharArray()) >= 0 OrElse (Style.IndexOfAny("mM".ToCharArray()) >= 0 AndAlso Style.IndexOfAny("0#".ToCharArray()) < 0)
      If TypeOf Expression Is Date OrElse (blnDateStyle AndAlso TypeOf Expression Is String AndAlso IsDate(Expression)) Then
        Return CDate(Expression).ToString(DateStyle(Style), CultureInfo.CurrentCulture)
      End If
      If TypeOf Expression Is String AndAlso Not IsNumeric(Expression) Then Return CStr(Expression)
      Return Strings.Format(CDbl(Expression), Style)
    End Function

    Private Function FormatText(ByVal vstrText As String, ByVal vstrStyle As String) As String
      Dim blnLeftToRight As Boolean = vstrStyle.StartsWith("!")
      Dim intSlots As Integer = vstrStyle.Count(Function(c) c = "@"c)
      If vstrStyle.Contains("<") Then vstrText = vstrText.ToLower()
      If vstrStyle.Contains(">") Then vstrText = vstrText.ToUpper()
      If vstrText.Length >= intSlots Then Return vstrText
      Return If(blnLeftToRight, vstrText.PadRight(intSlots), vstrText.PadLeft(intSlots))
    End Function

    Private Function DateStyle(ByVal vstrStyle As String) As String
      Dim colTokens As New List(Of String)
      Dim intAt As Integer = 0
      Do While intAt < vstrStyle.Length
        Dim chrAt As Char = vstrStyle(intAt)
        Dim intEnd As Integer = intAt + 1
        If Char.IsLetter(chrAt) Then
          Do While intEnd < vstrStyle.Length AndAlso Char.ToLower(vstrStyle(intEnd)) = Char.ToLower(chrAt)
            intEnd += 1
          Loop
        End If
        colTokens.Add(vstrStyle.Substring(intAt, intEnd - intAt))
        intAt = intEnd
      Loop
      Dim blnAmPm As Boolean = vstrStyle.ToUpper().Contains("AM/PM")
      Dim sbOut As New StringBuilder
      Dim chrLast As Char = " "c
      For intToken As Integer = 0 To colTokens.Count - 1
        Dim strToken As String = colTokens(intToken)
        Dim chrKind As Char = Char.ToLower(strToken(0))
        Dim intLen As Integer = strToken.Length
        Select Case chrKind
          Case "d"c : sbOut.Append(New String("d"c, Math.Min(intLen, 4)))
          Case "y"c : sbOut.Append(New String("y"c, intLen))
          Case "h"c : sbOut.Append(New String(If(blnAmPm, "h"c, "H"c), Math.Min(intLen, 2)))
          Case "n"c : sbOut.Append(New String("m"c, Math.Min(intLen, 2)))
          Case "s"c : sbOut.Append(New String("s"c, Math.Min(intLen, 2)))
          Case "m"c
            Dim chrNext As Char = " "c
            For intAhead As Integer = intToken + 1 To colTokens.Count - 1
              If Char.IsLetter(colTokens(intAhead)(0)) Then chrNext = Char.ToLower(colTokens(intAhead)(0)) : Exit For
            Next
            If intLen <= 2 AndAlso (chrLast = "h"c OrElse chrNext = "s"c) Then
              sbOut.Append(New String("m"c, intLen))
            Else
              sbOut.Append(New String("M"c, intLen))
            End If
          Case Else
            If strToken.ToUpper() = "AM" OrElse strToken.ToUpper() = "PM" Then
              sbOut.Append("tt")
              intToken += 2
              Continue For
            ElseIf Char.IsLetter(chrKind) Then
              sbOut.Append("\" & strToken)
            Else
              sbOut.Append(strToken)
            End If
        End Select
        If Char.IsLetter(chrKind) Then chrLast = chrKind
      Next
      Return sbOut.ToString()
    End Function

    ''' <summary>A copy of an array (VB6 Variant arrays were copied on assignment).</summary>
    Public Function CopyArray(ByVal Source As Object) As Object
      If TypeOf Source Is Array Then Return CType(Source, Array).Clone()
      Return Source
    End Function

    Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
      Return New Font(CurrentFont, If(Bold, CurrentFont.Style Or FontStyle.Bold, CurrentFont.Style And Not FontStyle.Bold))
    End Function

    ''' <summary>The text of item Index of a list box or combo box.</summary>
    Public Function GetItemString(ByVal ListControl As Control, ByVal Index As Integer) As String
      If TypeOf ListControl Is ListBox Then
        Dim lstControl As ListBox = CType(ListControl, ListBox)
        Return lstControl.GetItemText(lstControl.Items(Index))
      ElseIf TypeOf ListControl Is ComboBox Then
        Dim cboControl As ComboBox = CType(ListControl, ComboBox)
        Return cboControl.GetItemText(cboControl.Items(Index))
      End If
      Throw New ArgumentException("The control is not a list box or combo box.", NameOf(ListControl))
    End Function

    Public Function GetActiveControl() As Control
      Return If(Form.ActiveForm Is Nothing, Nothing, Form.ActiveForm.ActiveControl)
    End Function

    Public Function PixelsToTwipsX(ByVal X As Double) As Double
      Return X * TWIPS_PER_PIXEL
    End Function

    Public Function PixelsToTwipsY(ByVal Y As Double) As Double
      Return Y * TWIPS_PER_PIXEL
    End Function

    Public Function TwipsToPixelsX(ByVal X As Double) As Double
      Return X / TWIPS_PER_PIXEL
    End Function

    Public Function TwipsToPixelsY(ByVal Y As Double) As Double
      Return Y / TWIPS_PER_PIXEL
    End Function

  End Module

  ''' <summary>A VB6 fixed-length string: Value is always MaxLength characters, padded with spaces.</summary>
  Public Class FixedLengthString

    Private ReadOnly mintLength As Integer
    Private mstrValue As String

    Public Sub New(ByVal MaxLength As Integer)
      mintLength = MaxLength
      mstrValue = New String(ChrW(0), MaxLength)
    End Sub

    Public Property Value As String
      Get
        Return mstrValue
      End Get
      Set(ByVal value As String)
        If value Is Nothing Then value = ""
        mstrValue = If(value.Length >= mintLength, value.Substring(0, mintLength), value.PadRight(mintLength))
      End Set
    End Property

    Public Overrides Function ToString() As String
      Return mstrValue
    End Function

  End Class

End Namespace
