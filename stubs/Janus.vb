' Stand-in for the Janus.Windows.* controls (a commercial control suite that can't be had here):
' each control hands on to the Windows Forms control that does the work, with only the members
' that the plug-in's designer files and formMain call.
Imports System.ComponentModel

Namespace Janus.Windows.EditControls

  Public Enum ComboStyle
    Combo
    DropDownList
  End Enum

  Public Class UIButton
    Inherits Button

    Private mIcon As Drawing.Icon

    Public Property Icon() As Drawing.Icon
      Get
        Return mIcon
      End Get
      Set(ByVal value As Drawing.Icon)
        mIcon = value
        Image = If(value Is Nothing, Nothing, value.ToBitmap())
      End Set
    End Property
  End Class

  Public Class UICheckBox
    Inherits CheckBox
  End Class

  Public Class UIRadioButton
    Inherits RadioButton
  End Class

  Public Class UIProgressBar
    Inherits ProgressBar
  End Class

  Public Class UIGroupBox
    Inherits GroupBox
    Implements ISupportInitialize

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
  End Class

  ''' <summary>A list entry: the text shown, and the value that stands behind it.</summary>
  Public Class UIComboBoxItem
    Public ReadOnly Text As String
    Public ReadOnly Value As Object

    Public Sub New(ByVal text As String, ByVal value As Object)
      Me.Text = text
      Me.Value = value
    End Sub

    Public Overrides Function ToString() As String
      Return Text
    End Function
  End Class

  Public Class UIComboBoxItemCollection
    Private ReadOnly Owner As ComboBox

    Friend Sub New(ByVal owner As ComboBox)
      Me.Owner = owner
    End Sub

    Public Function Add(ByVal text As String, ByVal value As Object) As Integer
      Return Owner.Items.Add(New UIComboBoxItem(text, value))
    End Function

    Public Sub Clear()
      Owner.Items.Clear()
    End Sub
  End Class

  Public Class UIComboBox
    Inherits ComboBox

    Public Shadows ReadOnly Property Items() As UIComboBoxItemCollection
      Get
        Return New UIComboBoxItemCollection(Me)
      End Get
    End Property

    ''' <summary>The value of the selected entry; setting it selects the first entry with that value.</summary>
    Public Shadows Property SelectedValue() As Object
      Get
        Dim entry As UIComboBoxItem = TryCast(SelectedItem, UIComboBoxItem)
        Return If(entry Is Nothing, Nothing, entry.Value)
      End Get
      Set(ByVal value As Object)
        For Each entry As UIComboBoxItem In MyBase.Items
          If Object.Equals(entry.Value, value) Then
            SelectedItem = entry
            Exit For
          End If
        Next
      End Set
    End Property

    Public Property ComboStyle() As ComboStyle
      Get
        Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
      End Get
      Set(ByVal value As ComboStyle)
        DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
      End Set
    End Property
  End Class

End Namespace

Namespace Janus.Windows.GridEX

  Public Enum TextAlignment
    Near
    Center
    Far
  End Enum

End Namespace

Namespace Janus.Windows.GridEX.EditControls

  Public Class EditBox
    Inherits TextBox

    ' Near, Center and Far, in that order.
    Private Shared ReadOnly Alignments() As HorizontalAlignment = {HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Right}

    Public Property TextAlignment() As TextAlignment
      Get
        Return CType(Array.IndexOf(Alignments, TextAlign), TextAlignment)
      End Get
      Set(ByVal value As TextAlignment)
        TextAlign = Alignments(value)
      End Set
    End Property
  End Class

End Namespace
