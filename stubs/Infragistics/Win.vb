' Stand-in for the Infragistics WinForms shared types (appearances, value lists, glyphs, enums), written from how src/ uses them.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win

    Public Enum ButtonDisplayStyle
        Always = 1
        Never = 2
    End Enum

    Public Enum DefaultableBoolean
        [True] = 1
        [False] = 2
    End Enum

    Public Enum DropDownStyle
        DropDown = 1
    End Enum

    Public Enum GradientAlignment
        Element = 1
    End Enum

    Public Enum GradientStyle
        Vertical = 1
        Horizontal = 2
    End Enum

    Public Enum HAlign
        Center = 1
    End Enum

    Public Enum HeaderStyle
        WindowsXPCommand = 1
    End Enum

    Public Enum TextTrimming
        EllipsisCharacter = 1
    End Enum

    Public Enum UIElementBorderStyle
        None = 1
        Solid = 2
        Dotted = 3
    End Enum

    Public Class FontData
        Public Property Bold As DefaultableBoolean
        Public Property SizeInPoints As Single
    End Class

    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorDisabled As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        Public Property Image As Object
        Public Property TextHAlign As HAlign
        Public Property TextHAlignAsString As String
        Public Property TextTrimming As TextTrimming
        Public ReadOnly Property FontData As New FontData
    End Class

    ''' <summary>Glyph images for check editors; only kept, the editors draw the standard glyphs.</summary>
    Public Class CheckBoxImageGlyphInfo
        Public ReadOnly Property Image As Image
        Public Sub New(ByVal image As Image, ByVal name As String)
            Me.Image = image
        End Sub
    End Class

    Public Class RadioButtonImageGlyphInfo
        Public ReadOnly Property Images As Image()
        Public Sub New(ByVal image As Image, ByVal name As String)
            Images = New Image() {image}
        End Sub
        Public Sub New(ByVal size As Size, ByVal ParamArray images() As Image)
            Me.Images = images
        End Sub
    End Class

    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New Appearance
        Public Sub New()
        End Sub
        Public Sub New(ByVal dataValue As Object, Optional ByVal displayText As String = Nothing)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub
        Public Overrides Function ToString() As String
            If DisplayText IsNot Nothing Then Return DisplayText
            Return If(DataValue Is Nothing, "", DataValue.ToString())
        End Function
    End Class

    ''' <summary>Items of an option set, combo or value list; Changed tells the owning control to rebuild.</summary>
    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)
        Friend Event Changed()
        Public Overloads Function Add(ByVal dataValue As Object, Optional ByVal displayText As String = Nothing) As ValueListItem
            Dim it As ValueListItem = TryCast(dataValue, ValueListItem)
            If it Is Nothing Then it = New ValueListItem(dataValue, displayText)
            MyBase.Add(it)
            Return it
        End Function
        Public Sub AddRange(ByVal items() As ValueListItem)
            For Each it As ValueListItem In items
                MyBase.Add(it)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed()
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.SetItem(index, item)
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class ValueList
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection
    End Class

    ''' <summary>What lies under a point of a control: GetContext returns the part of the asked type, or Nothing.</summary>
    Public Class UIElement
        Private ReadOnly contexts() As Object
        Friend Sub New(ByVal ParamArray contexts() As Object)
            Me.contexts = contexts
        End Sub
        Public Function GetContext(ByVal type As Type) As Object
            For Each c As Object In contexts
                If c IsNot Nothing AndAlso type.IsInstanceOfType(c) Then Return c
            Next
            Return Nothing
        End Function
    End Class

End Namespace

Namespace Infragistics.Win.AppStyling
    Public Class StyleManager
        ''' <summary>Themes are not applied; the controls keep their WinForms look.</summary>
        Public Shared Sub Load(ByVal stream As System.IO.Stream)
        End Sub
    End Class
End Namespace

Namespace Infragistics.Shared
    Public Class DateTimeIncrement
        Public Property Days As Integer
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinListView
    ''' <summary>
    ''' This is a plain WinForms ListView, whereas the Infragistics UltraListView is its own control
    ''' and does not derive from ListView.
    ''' </summary>
    Public Class UltraListView
        Inherits ListView
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinTabs
    Public Enum TabLayoutStyle
        MultiRowFixed = 6
    End Enum

    Public Enum MultiRowSelectionStyle
        [Default] = 0
    End Enum
End Namespace
