Option Strict On
Option Explicit On 

''' <summary>
''' A list of entries that a PropertyGrid shows as one row per entry.
''' </summary>
Public Class EntryCollection
    Inherits Collection(Of Entry)
    Implements ICustomTypeDescriptor

    ' Methods
    Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' A new collection is built on every call, holding one descriptor per entry present at
        ' that moment, so the rows match Count when the grid asks; an empty list gives no rows.
        Dim Rows As New PropertyDescriptorCollection(Nothing)
        For Index As Integer = 0 To Count - 1
            ' Each descriptor stores this collection and the index rather than the entry, so a row
            ' reads whichever entry later sits at that position.
            Rows.Add(New EntryPropertyDescriptor(Me, Index))
        Next
        Return Rows
    End Function

    ''' <summary>
    ''' The attribute filter is not applied: every row is returned whatever attributes are passed.
    ''' </summary>
    Public Function GetProperties(Attributes As Attribute()) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Return GetProperties()
    End Function

    ''' <summary>
    ''' The collection owns every row, so the grid hands it in as the component;
    ''' EntryPropertyDescriptor ignores that argument and reads its own stored collection.
    ''' </summary>
    Public Function GetPropertyOwner(Descriptor As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        Return Me
    End Function

    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        ' Passing True makes TypeDescriptor skip this custom descriptor and use plain reflection
        ' for the type, so these delegating members do not call back into themselves.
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
        Return TypeDescriptor.GetDefaultProperty(Me, True)
    End Function

    Public Function GetEditor(EditorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return TypeDescriptor.GetEditor(Me, EditorBaseType, True)
    End Function

    Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, True)
    End Function

    Public Function GetEvents(Attributes As Attribute()) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, Attributes, True)
    End Function
End Class
