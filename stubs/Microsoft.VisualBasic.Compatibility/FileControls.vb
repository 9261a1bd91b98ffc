' Stand-in for the VB6 file-system list controls of Microsoft.VisualBasic.Compatibility.VB6
' (DriveListBox, DirListBox and FileListBox), listing drives, folders and files through System.IO.

Imports System.ComponentModel
Imports System.Windows.Forms
Imports IOPath = System.IO.Path

Namespace Microsoft.VisualBasic.Compatibility.VB6

  ''' <summary>The machine's drives (roots such as C:\ or /); Drive names the selected one.</summary>
  Public Class DriveListBox
    Inherits ComboBox

    Public Sub New()
      DropDownStyle = ComboBoxStyle.DropDownList
      Items.AddRange(Environment.GetLogicalDrives())
      Drive = Environment.CurrentDirectory
    End Sub

    ''' <summary>Setting a path or drive name selects the drive holding it; an unknown drive raises
    ''' "Device unavailable" (VB error 68).</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Drive As String
      Get
        Return If(SelectedItem Is Nothing, "", CStr(SelectedItem))
      End Get
      Set(ByVal value As String)
        Dim intBest As Integer = -1
        For intItem As Integer = 0 To Items.Count - 1
          Dim strRoot As String = CStr(Items(intItem)).TrimEnd("\"c)
          If strRoot = "" Then strRoot = CStr(Items(intItem))
          If value.StartsWith(strRoot, StringComparison.OrdinalIgnoreCase) AndAlso
             (intBest < 0 OrElse strRoot.Length > CStr(Items(intBest)).Length) Then intBest = intItem
        Next
        If intBest < 0 Then Err.Raise(68, "DriveListBox", "Device unavailable")
        SelectedIndex = intBest
      End Set
    End Property

  End Class

  ''' <summary>The folders above and below Path. As in VB6, DirListIndex -1 is Path itself, -2 its
  ''' parent and so on, and 0 upwards are its subfolders; a double-click opens the folder.</summary>
  Public Class DirListBox
    Inherits ListBox

    Private mstrPath As String = ""
    Private ReadOnly mcolFolders As New List(Of String)
    Private mintAbove As Integer

    Public Event Change As EventHandler

    Public Sub New()
      Path = Environment.CurrentDirectory
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Path As String
      Get
        Return mstrPath
      End Get
      Set(ByVal value As String)
        Dim strPath As String = ToLocalPath(value)
        If Not Global.System.IO.Directory.Exists(strPath) Then Err.Raise(76, "DirListBox", "Path not found")
        Dim blnChanged As Boolean = Not String.Equals(strPath, mstrPath, StringComparison.OrdinalIgnoreCase)
        mstrPath = strPath
        FillList()
        If blnChanged Then RaiseEvent Change(Me, EventArgs.Empty)
      End Set
    End Property

    Public ReadOnly Property DirList(ByVal Index As Integer) As String
      Get
        Return mcolFolders(Index + mintAbove)
      End Get
    End Property

    Public ReadOnly Property DirListIndex As Integer
      Get
        Return SelectedIndex - mintAbove
      End Get
    End Property

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
      If SelectedIndex >= 0 Then Path = mcolFolders(SelectedIndex)
      MyBase.OnDoubleClick(e)
    End Sub

    Private Sub FillList()
      Dim colAbove As New List(Of String)
      Dim objFolder As Global.System.IO.DirectoryInfo = New Global.System.IO.DirectoryInfo(mstrPath)
      Do While objFolder IsNot Nothing
        colAbove.Insert(0, objFolder.FullName)
        objFolder = objFolder.Parent
      Loop
      mcolFolders.Clear()
      mcolFolders.AddRange(colAbove)
      mintAbove = colAbove.Count
      Dim colBelow As New List(Of String)(Global.System.IO.Directory.GetDirectories(mstrPath))
      colBelow.Sort(StringComparer.OrdinalIgnoreCase)
      mcolFolders.AddRange(colBelow)
      BeginUpdate()
      Items.Clear()
      For intFolder As Integer = 0 To mcolFolders.Count - 1
        Dim strName As String = IOPath.GetFileName(mcolFolders(intFolder))
        If strName = "" Then strName = mcolFolders(intFolder)
        Items.Add(New String(" "c, 2 * Math.Min(intFolder, mintAbove)) & strName)
      Next
      EndUpdate()
      SelectedIndex = mintAbove - 1
    End Sub

    Friend Shared Function ToLocalPath(ByVal vstrPath As String) As String
      Dim strPath As String = vstrPath.Replace("\"c, IOPath.DirectorySeparatorChar)
      If strPath.Length > 1 AndAlso strPath.EndsWith(IOPath.DirectorySeparatorChar) AndAlso Not strPath.EndsWith(":" & IOPath.DirectorySeparatorChar) Then
        strPath = strPath.TrimEnd(IOPath.DirectorySeparatorChar)
      End If
      Return strPath
    End Function

  End Class

  ''' <summary>The files of Path that match Pattern (several patterns split by ";"), filtered by the
  ''' attribute switches; FileName is the selected file.</summary>
  Public Class FileListBox
    Inherits ListBox

    Private mstrPath As String = Environment.CurrentDirectory
    Private mstrPattern As String = "*.*"

    Public Property Archive As Boolean = True
    Public Property Normal As Boolean = True
    Public Property Hidden As Boolean
    Public Property [ReadOnly] As Boolean = True
    Public Property [System] As Boolean

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Path As String
      Get
        Return mstrPath
      End Get
      Set(ByVal value As String)
        Dim strPath As String = DirListBox.ToLocalPath(value)
        If Not Global.System.IO.Directory.Exists(strPath) Then Err.Raise(76, "FileListBox", "Path not found")
        mstrPath = strPath
        Refresh()
      End Set
    End Property

    Public Property Pattern As String
      Get
        Return mstrPattern
      End Get
      Set(ByVal value As String)
        mstrPattern = value
        Refresh()
      End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property FileName As String
      Get
        Return If(SelectedItem Is Nothing, "", CStr(SelectedItem))
      End Get
    End Property

    ''' <summary>Reads the folder again, then repaints.</summary>
    Public Overrides Sub Refresh()
      Dim colNames As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
      If Global.System.IO.Directory.Exists(mstrPath) Then
        For Each strPattern As String In mstrPattern.Split(";"c)
          If strPattern.Trim() = "" Then Continue For
          For Each strFile As String In Global.System.IO.Directory.GetFiles(mstrPath, strPattern.Trim())
            Dim lngAttributes As Global.System.IO.FileAttributes = Global.System.IO.File.GetAttributes(strFile)
            If (lngAttributes And Global.System.IO.FileAttributes.Hidden) <> 0 AndAlso Not Hidden Then Continue For
            If (lngAttributes And Global.System.IO.FileAttributes.System) <> 0 AndAlso Not [System] Then Continue For
            If (lngAttributes And Global.System.IO.FileAttributes.ReadOnly) <> 0 AndAlso Not [ReadOnly] Then Continue For
            colNames.Add(IOPath.GetFileName(strFile))
          Next
        Next
      End If
      BeginUpdate()
      Items.Clear()
      For Each strName As String In colNames
        Items.Add(strName)
      Next
      EndUpdate()
      MyBase.Refresh()
    End Sub

  End Class

End Namespace
