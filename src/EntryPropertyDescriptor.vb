' Exposes one slot of an EntryCollection as a named property, so a property browser can list the
' items of the collection as rows. Each descriptor stores the collection and an index. Every read
' goes back through the collection's indexer, so the values it reports reflect the collection at
' the moment they are read.
Option Strict On
Option Explicit On 
Imports System.ComponentModel

Public Class EntryPropertyDescriptor
    Inherits PropertyDescriptor

    ' Fields
    Private _Collection As EntryCollection = Nothing
    Private _Index As Integer = -1

    ' Methods
    Public Sub New(Collection As EntryCollection, Index As Integer)
        ' The name is "#" followed by the index, so index 3 gives "#3"; Name rebuilds the same
        ' string.
        MyBase.New("#" & Index.ToString, Nothing)
        _Collection = Collection
        _Index = Index
    End Sub

    Public Overrides Function CanResetValue(component As Object) As Boolean
        Return True
    End Function

    Public Overrides Function GetValue(component As Object) As Object
        ' The component argument is ignored, and the value always comes from the stored collection
        ' and index.
        Return _Collection(_Index)
    End Function

    Public Overrides Sub ResetValue(component As Object)

    End Sub

    Public Overrides Sub SetValue(component As Object, value As Object)

    End Sub

    Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
        Return True
    End Function

    ' Properties
    Public Overrides ReadOnly Property Attributes As AttributeCollection
        Get
            Return New AttributeCollection(Nothing)
        End Get
    End Property

    Public Overrides ReadOnly Property ComponentType As Type
        Get
            Return _Collection.GetType
        End Get
    End Property

    Public Overrides ReadOnly Property DisplayName As String
        Get
            ' The row label and help text come from the entry's Text and Description, not from the
            ' "#n" name.
            With _Collection(_Index)
                Return .Text
            End With
        End Get
    End Property

    Public Overrides ReadOnly Property Description As String
        Get
            With _Collection(_Index)
                Return .Description
            End With
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property Name As String
        Get
            Return "#" & _Index.ToString
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType As Type
        Get
            ' Reports the runtime type of the item currently at the index.
            Return _Collection(_Index).GetType
        End Get
    End Property
End Class
