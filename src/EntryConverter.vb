' Turns an Entry into one line of text while keeping the expandable behaviour inherited from
' ExpandableObjectConverter; any other destination type goes to the base converter.
Option Strict On
Option Explicit On 
Imports System
Imports System.ComponentModel

Friend Class EntryConverter
    Inherits ExpandableObjectConverter

    ' Methods
    Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destType As Type) As Boolean
        If (destType Is GetType(String)) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destType)
    End Function

    Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destType As Type) As Object
        If (destType Is GetType(String)) Then
            Dim ValueEntry As Entry = CType(value, Entry)
            ' An empty Description drops the parentheses, so Text "Red" with Description "primary"
            ' gives "Red (primary)", while an empty Description gives just "Red".
            If ValueEntry.Description <> "" Then
                Return ValueEntry.Text & " (" & ValueEntry.Description & ")"
            Else : Return ValueEntry.Text
            End If
        End If
        Return MyBase.ConvertTo(context, culture, value, destType)
    End Function
End Class
