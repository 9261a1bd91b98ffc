' Stand-in for the typed control arrays of Microsoft.VisualBasic.Compatibility.VB6: each gives its
' members by Short index and carries the events that the forms handle on the array; a handler
' joined to one of these events runs with the member control as sender (see BaseControlArray).

Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

  Public Class ButtonArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As Button
      Get
        Return CType(BaseGetItem(Index), Button)
      End Get
    End Property

    Public Custom Event Click As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("Click", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("Click", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

  End Class

  Public Class CheckBoxArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As CheckBox
      Get
        Return CType(BaseGetItem(Index), CheckBox)
      End Get
    End Property

    Public Custom Event CheckStateChanged As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("CheckStateChanged", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("CheckStateChanged", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event Validating As CancelEventHandler
      AddHandler(ByVal value As CancelEventHandler)
        AddControlHandler("Validating", value)
      End AddHandler
      RemoveHandler(ByVal value As CancelEventHandler)
        RemoveControlHandler("Validating", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As CancelEventArgs)
      End RaiseEvent
    End Event

  End Class

  Public Class ComboBoxArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As ComboBox
      Get
        Return CType(BaseGetItem(Index), ComboBox)
      End Get
    End Property

    Public Custom Event SelectedIndexChanged As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("SelectedIndexChanged", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("SelectedIndexChanged", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event TextChanged As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("TextChanged", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("TextChanged", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event Validating As CancelEventHandler
      AddHandler(ByVal value As CancelEventHandler)
        AddControlHandler("Validating", value)
      End AddHandler
      RemoveHandler(ByVal value As CancelEventHandler)
        RemoveControlHandler("Validating", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As CancelEventArgs)
      End RaiseEvent
    End Event

  End Class

  Public Class GroupBoxArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As GroupBox
      Get
        Return CType(BaseGetItem(Index), GroupBox)
      End Get
    End Property

  End Class

  Public Class LabelArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As Label
      Get
        Return CType(BaseGetItem(Index), Label)
      End Get
    End Property

  End Class

  Public Class MaskedTextBoxArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As MaskedTextBox
      Get
        Return CType(BaseGetItem(Index), MaskedTextBox)
      End Get
    End Property

  End Class

  Public Class RadioButtonArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As RadioButton
      Get
        Return CType(BaseGetItem(Index), RadioButton)
      End Get
    End Property

    Public Custom Event CheckedChanged As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("CheckedChanged", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("CheckedChanged", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event Click As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("Click", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("Click", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event Validating As CancelEventHandler
      AddHandler(ByVal value As CancelEventHandler)
        AddControlHandler("Validating", value)
      End AddHandler
      RemoveHandler(ByVal value As CancelEventHandler)
        RemoveControlHandler("Validating", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As CancelEventArgs)
      End RaiseEvent
    End Event

  End Class

  Public Class TextBoxArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As TextBox
      Get
        Return CType(BaseGetItem(Index), TextBox)
      End Get
    End Property

    Public Custom Event Enter As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("Enter", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("Enter", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event KeyPress As KeyPressEventHandler
      AddHandler(ByVal value As KeyPressEventHandler)
        AddControlHandler("KeyPress", value)
      End AddHandler
      RemoveHandler(ByVal value As KeyPressEventHandler)
        RemoveControlHandler("KeyPress", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As KeyPressEventArgs)
      End RaiseEvent
    End Event

    Public Custom Event KeyUp As KeyEventHandler
      AddHandler(ByVal value As KeyEventHandler)
        AddControlHandler("KeyUp", value)
      End AddHandler
      RemoveHandler(ByVal value As KeyEventHandler)
        RemoveControlHandler("KeyUp", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As KeyEventArgs)
      End RaiseEvent
    End Event

    Public Custom Event TextChanged As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("TextChanged", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("TextChanged", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event Validating As CancelEventHandler
      AddHandler(ByVal value As CancelEventHandler)
        AddControlHandler("Validating", value)
      End AddHandler
      RemoveHandler(ByVal value As CancelEventHandler)
        RemoveControlHandler("Validating", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As CancelEventArgs)
      End RaiseEvent
    End Event

  End Class

  Public Class ToolStripMenuItemArray
    Inherits BaseControlArray

    Public Sub New(ByVal Container As IContainer)
      MyBase.New(Container)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As ToolStripMenuItem
      Get
        Return CType(BaseGetItem(Index), ToolStripMenuItem)
      End Get
    End Property

    Public Custom Event CheckStateChanged As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("CheckStateChanged", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("CheckStateChanged", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

    Public Custom Event Click As EventHandler
      AddHandler(ByVal value As EventHandler)
        AddControlHandler("Click", value)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
        RemoveControlHandler("Click", value)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
      End RaiseEvent
    End Event

  End Class

End Namespace
