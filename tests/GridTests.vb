''' <summary>
''' Reads a collection the way a PropertyGrid does: its rows, then each row's converter.
''' </summary>
Public Class GridTests

    ' Methods
    <Fact>
    Public Sub RowsFollowTheEntryAtTheirIndex()
        ' Both entries share the text "A", so only the index-based Name tells their rows apart.
        Dim Collection As New EntryCollection From {
            New Entry With {.Text = "A", .Description = "first"},
            New Entry With {.Text = "A", .Description = "second"}}
        ' The collection implements ICustomTypeDescriptor, so this call reaches its GetProperties
        ' and yields one row per entry.
        Dim Rows As PropertyDescriptorCollection = TypeDescriptor.GetProperties(Collection)
        Assert.Equal(2, Rows.Count)
        Assert.Equal("A", Rows(1).DisplayName)
        Assert.Equal("#1", Rows(1).Name)
        Assert.Equal("second", Rows(1).Description)
        ' The entry at index 1 is replaced while the same Rows are kept, and the row reports the
        ' new entry because it rereads the collection on each access.
        Collection(1) = New Entry With {.Text = "C", .Description = "third"}
        Assert.Equal("C", Rows(1).DisplayName)
        Assert.Equal("third", Rows(1).Description)
    End Sub

    <Fact>
    Public Sub ValueReadsTextAndDescriptionOrBareText()
        Dim Rows As PropertyDescriptorCollection = TypeDescriptor.GetProperties(New EntryCollection From {
            New Entry With {.Text = "A", .Description = "B"},
            New Entry With {.Text = "C", .Description = ""}})
        ' GetValue ignores its component, so Nothing suffices; the converter is EntryConverter,
        ' reached through the Entry type that PropertyType returns.
        Assert.Equal("A (B)", Rows(0).Converter.ConvertToString(Rows(0).GetValue(Nothing)))
        Assert.Equal("C", Rows(1).Converter.ConvertToString(Rows(1).GetValue(Nothing)))
    End Sub

    <Fact>
    Public Sub ExpandedTextEditsTheRowLabel()
        Dim Row As PropertyDescriptor = TypeDescriptor.GetProperties(New EntryCollection From {
            New Entry With {.Text = "A", .Description = "B"}})(0)
        Dim Entry As Object = Row.GetValue(Nothing)
        Assert.True(Row.Converter.GetPropertiesSupported())
        Dim Parts As PropertyDescriptorCollection = Row.Converter.GetProperties(Entry)
        Assert.Equal({"Description", "Text"}, Parts.Cast(Of PropertyDescriptor).Select(Function(Part) Part.Name).OrderBy(Function(Name) Name))
        ' Text is set on the entry object itself, and the row label changes because DisplayName
        ' reads that entry's Text on each access.
        Parts("Text").SetValue(Entry, "Z")
        Assert.Equal("Z", Row.DisplayName)
    End Sub
End Class
