' Stand-in for the outside PropertyGridEx control, which no package registry serves. It holds only
' the members that BFI calls, written from those calls: a PropertyGrid that, with
' ShowCustomProperties, lists its own Item entries instead of an object's properties.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace PropertyGridEx

    Public Class PropertyGridEx
        Inherits PropertyGrid

        Private ReadOnly oItems As New CustomPropertyCollection
        Private bShowCustomProperties As Boolean

        ''' <summary>
        ''' The entries the grid lists when ShowCustomProperties is True.
        ''' </summary>
        Public ReadOnly Property Item() As CustomPropertyCollection
            Get
                Return oItems
            End Get
        End Property

        Public Property ShowCustomProperties() As Boolean
            Get
                Return bShowCustomProperties
            End Get
            Set(ByVal value As Boolean)
                bShowCustomProperties = value
                If value Then MyBase.SelectedObject = New CustomPropertyBag(oItems)
            End Set
        End Property

        ''' <summary>
        ''' The labels, image and tool strip that a form's designer styles. They keep their settings
        ''' but are not shown.
        ''' </summary>
        Public ReadOnly Property DocCommentDescription() As New Label
        Public ReadOnly Property DocCommentTitle() As New Label
        Public Property DocCommentImage() As Image
        Public ReadOnly Property ToolStrip() As New ToolStrip

        ''' <summary>
        ''' An edit of an entry reports the entry's value from before the edit as the old value.
        ''' </summary>
        Protected Overrides Sub OnPropertyValueChanged(ByVal e As PropertyValueChangedEventArgs)
            Dim entry As CustomPropertyDescriptor = TryCast(e.ChangedItem.PropertyDescriptor, CustomPropertyDescriptor)
            If entry IsNot Nothing Then e = New PropertyValueChangedEventArgs(e.ChangedItem, entry.OldValue)
            MyBase.OnPropertyValueChanged(e)
        End Sub

        ''' <summary>
        ''' Shows values and visible flags set from code since the entries were last listed.
        ''' </summary>
        Public Overrides Sub Refresh()
            If bShowCustomProperties Then MyBase.SelectedObject = New CustomPropertyBag(oItems)
            MyBase.Refresh()
        End Sub
    End Class

    Public Class CustomPropertyCollection
        Inherits List(Of CustomProperty)

        Public Overloads Sub Add(ByVal Name As String, ByVal Value As Object, ByVal IsReadOnly As Boolean, ByVal Category As String, ByVal Description As String, ByVal Visible As Boolean)
            Add(New CustomProperty With {.Name = Name, .Value = Value, .IsReadOnly = IsReadOnly, .Category = Category, .Description = Description, .Visible = Visible})
        End Sub
    End Class

    Public Class CustomProperty
        Public Property Name() As String
        Public Property Value() As Object
        Public Property IsReadOnly() As Boolean
        Public Property Category() As String
        Public Property Description() As String
        Public Property Visible() As Boolean
        Public Property Choices() As CustomChoices
    End Class

    ''' <summary>
    ''' The values an entry offers as a drop-down list.
    ''' </summary>
    Public Class CustomChoices
        Public ReadOnly Items As String()

        Public Sub New(ByVal Items As String(), ByVal Sorted As Boolean)
            Me.Items = CType(Items.Clone(), String())
            If Sorted Then Array.Sort(Me.Items)
        End Sub
    End Class

    ''' <summary>
    ''' The object the grid shows: one property for each visible entry.
    ''' </summary>
    Friend Class CustomPropertyBag
        Implements ICustomTypeDescriptor

        Private ReadOnly oItems As CustomPropertyCollection

        Public Sub New(ByVal Items As CustomPropertyCollection)
            oItems = Items
        End Sub

        Public Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Dim list As New List(Of PropertyDescriptor)
            For i As Integer = 0 To oItems.Count - 1
                If oItems(i).Visible Then list.Add(New CustomPropertyDescriptor(oItems(i), i))
            Next
            Return New PropertyDescriptorCollection(list.ToArray())
        End Function

        Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return GetProperties(Nothing)
        End Function

        Public Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
            Return Me
        End Function

        Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
            Return TypeDescriptor.GetAttributes(Me, True)
        End Function

        Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
            Return TypeDescriptor.GetClassName(Me, True)
        End Function

        Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
            Return TypeDescriptor.GetComponentName(Me, True)
        End Function

        Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
            Return TypeDescriptor.GetConverter(Me, True)
        End Function

        Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
            Return TypeDescriptor.GetDefaultEvent(Me, True)
        End Function

        Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
            Return Nothing
        End Function

        Public Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
            Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
        End Function

        Public Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, attributes, True)
        End Function

        Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, True)
        End Function
    End Class

    ''' <summary>
    ''' One entry as a grid property. Entries may share a name, so the descriptor's own name is
    ''' the entry's position and the name shows as its display name.
    ''' </summary>
    Friend Class CustomPropertyDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly oItem As CustomProperty
        Private ReadOnly oType As Type

        Public Sub New(ByVal Item As CustomProperty, ByVal Index As Integer)
            MyBase.New("Item" & Index, New Attribute() {New CategoryAttribute(Item.Category), New DescriptionAttribute(Item.Description)})
            oItem = Item
            oType = If(Item.Value Is Nothing OrElse Item.Choices IsNot Nothing, GetType(String), Item.Value.GetType())
        End Sub

        Public Overrides ReadOnly Property DisplayName() As String
            Get
                Return oItem.Name
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return GetType(CustomPropertyBag)
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return oItem.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return oType
            End Get
        End Property

        Public Overrides ReadOnly Property Converter() As TypeConverter
            Get
                If oItem.Choices IsNot Nothing Then Return New ChoicesConverter(oItem.Choices)
                Return TypeDescriptor.GetConverter(oType)
            End Get
        End Property

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return oItem.Value
        End Function

        ''' <summary>
        ''' The entry's value before the last edit.
        ''' </summary>
        Public OldValue As Object

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            OldValue = oItem.Value
            oItem.Value = value
            OnValueChanged(component, EventArgs.Empty)
        End Sub

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Offers an entry's choices as the only values of its drop-down list.
    ''' </summary>
    Friend Class ChoicesConverter
        Inherits StringConverter

        Private ReadOnly oChoices As CustomChoices

        Public Sub New(ByVal Choices As CustomChoices)
            oChoices = Choices
        End Sub

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(oChoices.Items)
        End Function
    End Class
End Namespace
