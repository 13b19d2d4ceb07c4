Option Strict On
Option Explicit On 

''' <summary>
''' One collection entry: a text, which labels its grid row, and a description.
''' </summary>
<TypeConverter(GetType(EntryConverter))>
Public Class Entry

    ' Properties
    Public Property Text As String

    Public Property Description As String
End Class
