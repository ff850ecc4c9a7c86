' Drives the real Form1 as a user does; a timer answers its modal dialogs.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Message the form is expected to show whenever Add is refused; one test expects it exactly
    ''' four times, once per refused attempt.
    ''' </summary>
    Const DisplayLabel = "Enter a property name and a title, use a property name that is not already in the list, and add at least one value when Add Values is checked."
    ''' <summary>
    ''' Message expected each time a space is typed into a box that refuses spaces.
    ''' </summary>
    Const Spaces = "White Spaces are not allowed"
    ''' <summary>
    ''' xUnit builds a new instance of the test class for each test, so every test starts with a
    ''' fresh, empty form.
    ''' </summary>
    Private ReadOnly f As New objectbuilder.Form1
    ''' <summary>
    ''' Texts of answered message boxes, in the order they appeared, so a test can assert both which
    ''' messages appeared and how many.
    ''' </summary>
    Private ReadOnly shown As New List(Of String)
    ''' <summary>
    ''' Tick runs on the UI thread whenever messages are pumped, including inside a modal dialog's
    ''' own loop. This lets it close a dialog and hand control back to the test that opened it.
    ''' </summary>
    Private WithEvents answer As New Timer With {.Interval = 50}

    Public Sub New()
        f.Show()
        ' Started before any test action, because a modal box opened with no timer running would
        ' block the test for good.
        answer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer goes first so no further tick can reach a form that is already disposed.
        answer.Dispose()
        f.Dispose()
    End Sub

    ' A message box's text is kept and the box closed; a save dialog saves where its FileName points.
    Private Sub Answer_Tick(sender As Object, e As EventArgs) Handles answer.Tick
        ' Snapshot with ToArray, because closing a form changes OpenForms while it is being
        ' walked.
        For Each d As Form In Application.OpenForms.Cast(Of Form).ToArray()
            ' A message box is recognised by a non-public msgbox_text field on its type; any other
            ' form yields Nothing here.
            Dim text = d.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                shown.Add(text.GetValue(d))
                d.Close()
            ElseIf d IsNot f AndAlso d.AcceptButton IsNot Nothing Then
                d.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    ' Each character goes through the box's own key press; one that is not refused lands in the box.
    Private Sub Type(box As TextBox, text As String)
        For Each c In text
            Dim e As New KeyPressEventArgs(c)
            ' OnKeyPress is Protected, so it is reached by reflection; this raises the box's
            ' KeyPress handlers exactly as a keystroke would.
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
            ' Text is appended one character at a time, so TextChanged handlers see each partial
            ' value. For example, "my doc" drops the space, raises one Spaces message and leaves
            ' "mydoc".
            If Not e.Handled Then box.Text &= c
        Next
    End Sub

    ''' <summary>
    ''' With no values, Add Values stays as it was and only the boxes and Add are used.
    ''' </summary>
    Private Sub AddProperty(name As String, title As String, type As String, ParamArray values() As String)
        f.txtFieldname.Text = name
        f.txttitle.Text = title
        f.cmbType.SelectedItem = type
        If values.Length > 0 Then
            f.chkAddValues.Checked = True
            ' Values are entered on the second tab; the first tab is selected again before Add, as
            ' a user would do.
            f.TabControl1.SelectTab(1)
            For Each v In values
                f.txtFieldVal.Text = v
                f.btnAddFieldVal.PerformClick()
            Next
            f.TabControl1.SelectTab(0)
        End If
        f.btnAdd.PerformClick()
    End Sub

    Private Function Rows() As String()
        ' Joins each row's subitems with "|", e.g. "color|Colour|Integer|False|3". An empty
        ' default leaves a trailing "|".
        Return f.lstField.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    Private Function Create() As XElement
        ' A new GUID name in the temp folder keeps saves from separate tests from colliding. The
        ' timer presses the save dialog's accept button, so the file lands at this path.
        f.SaveFileDialog1.FileName = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".xml")
        f.btnSave.PerformClick()
        Return XElement.Load(f.SaveFileDialog1.FileName)
    End Function

    <Fact>
    Sub ContentName_RefusesASpace()
        Type(f.txtDoc, "my doc")
        Assert.Equal("mydoc", f.txtDoc.Text)
        Assert.Equal({Spaces}, shown)
    End Sub

    <Fact>
    Sub Add_PutsTheFiveColumnsInARow()
        ' The space is refused with one message and the comma is dropped silently, so the name
        ' becomes "color".
        Type(f.txtFieldname, "co, lor")
        f.txttitle.Text = "Colour"
        f.cmbType.SelectedItem = "Integer"
        f.cmbRequired.SelectedItem = "False"
        f.txtDefault.Text = "3"
        f.btnAdd.PerformClick()
        Assert.Equal({"color|Colour|Integer|False|3"}, Rows())
        Assert.Equal({Spaces}, shown)
        ' After a successful Add, both name and title are expected to be cleared.
        Assert.Equal("", f.txtFieldname.Text & f.txttitle.Text)
    End Sub

    <Fact>
    Sub Add_IsRefused_WithoutNameOrTitle_ForADuplicateName_AndForAddValuesWithNoValues()
        AddProperty("", "Title", "Text")
        AddProperty("name", "", "Text")
        AddProperty("name", "Title", "Text")
        AddProperty("name", "Title", "Text")
        f.txtFieldname.Text = "other"
        f.txttitle.Text = "Other"
        f.chkAddValues.Checked = True
        f.btnAdd.PerformClick()
        ' Required was never set, so the row shows its starting value True and an empty default.
        Assert.Equal({"name|Title|Text|True|"}, Rows())
        Assert.Equal(Enumerable.Repeat(DisplayLabel, 4), shown)
    End Sub

    <Fact>
    Sub DropDownValues_OnlyForText_AddedByButtonOrEnter_Refused_Selected_AndDeleted()
        f.cmbType.SelectedItem = "Date"
        Assert.False(f.chkAddValues.Enabled)
        f.cmbType.SelectedItem = "Text"
        f.txtDefault.Text = "x"
        ' Checking Add Values is expected to clear the default and disable it, since a list
        ' replaces free input.
        f.chkAddValues.Checked = True
        Assert.True(f.TabPage2.Enabled)
        Assert.Equal("", f.txtDefault.Text)
        Assert.False(f.txtDefault.Enabled)
        f.TabControl1.SelectTab(1)
        ' Leading and trailing spaces and the comma must not survive, leaving "Red".
        Type(f.txtFieldVal, " Re,d ")
        f.btnAddFieldVal.PerformClick()
        Type(f.txtFieldVal, "Blue.;/'[]*")
        ' Enter in the value box must add the value just as the button does; the punctuation typed
        ' before it is expected to be gone, leaving "Blue".
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txtFieldVal, {New KeyEventArgs(Keys.Enter)})
        ' A whitespace-only entry is expected to be emptied at once.
        f.txtFieldVal.Text = "   "
        Assert.Equal("", f.txtFieldVal.Text)
        Assert.Equal({"Red", "Blue"}, f.lstFieldVal.Items.Cast(Of String))
        f.lstFieldVal.SelectedIndex = 0
        Assert.Equal("Red", f.txtFieldVal.Text)
        f.btnDelFieldVal.PerformClick()
        Assert.Equal({"Blue"}, f.lstFieldVal.Items.Cast(Of String))
        ' Leaving Text must uncheck Add Values and disable the values tab.
        f.cmbType.SelectedItem = "Integer"
        Assert.False(f.chkAddValues.Checked)
        Assert.False(f.TabPage2.Enabled)
    End Sub

    <Fact>
    Sub DropDownValues_ADuplicateIsRefusedWithItsMessage()
        f.chkAddValues.Checked = True
        f.TabControl1.SelectTab(1)
        f.txtFieldVal.Text = "Red"
        f.btnAddFieldVal.PerformClick()
        ' " Red" counts as a duplicate, because the value is compared after trimming.
        f.txtFieldVal.Text = " Red"
        f.btnAddFieldVal.PerformClick()
        Assert.Equal({"Red"}, f.lstFieldVal.Items.Cast(Of String))
        Assert.Equal({"This value is already in the list."}, shown)
    End Sub

    <Fact>
    Sub Select_LoadsTheRowAndItsValues()
        AddProperty("color", "Colour", "Text", "Red", "Blue")
        ' A default typed after the first Add carries into the next one, so size gets default 1.
        f.txtDefault.Text = "1"
        AddProperty("size", "Size", "Double")
        f.lstField.Items(1).Selected = True
        Assert.Equal("size|Size|Double|True|1", String.Join("|", f.txtFieldname.Text, f.txttitle.Text, f.cmbType.Text, f.cmbRequired.Text, f.txtDefault.Text))
        Assert.Empty(f.lstFieldVal.Items)
        f.lstField.Items(0).Selected = True
        Assert.Equal("color|Colour|Text", String.Join("|", f.txtFieldname.Text, f.txttitle.Text, f.cmbType.Text))
        Assert.Equal({"Red", "Blue"}, f.lstFieldVal.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub Update_WritesTheBoxesIntoTheSelectedRow_AndItsValuesUnderTheNewName()
        AddProperty("size", "Size", "Integer")
        f.lstField.Items(0).Selected = True
        f.txttitle.Text = "Width"
        f.cmbType.SelectedItem = "Double"
        f.cmbRequired.SelectedItem = "False"
        f.txtDefault.Text = "2"
        f.btnUpdate.PerformClick()
        Assert.Equal({"size|Width|Double|False|2"}, Rows())
        ' Update is expected to clear the list selection.
        Assert.Empty(f.lstField.SelectedItems)
        AddProperty("color", "Colour", "Text", "Red")
        f.lstField.Items(1).Selected = True
        ' Renaming the property must carry both its old value Red and the new value Blue into the
        ' saved constraint.
        f.txtFieldname.Text = "hue"
        f.TabControl1.SelectTab(1)
        f.txtFieldVal.Text = "Blue"
        f.btnAddFieldVal.PerformClick()
        f.TabControl1.SelectTab(0)
        f.btnUpdate.PerformClick()
        Dim x = Create(), ns = x.Name.Namespace
        Assert.Equal({"Red", "Blue"}, x.Element(ns + "constraints").Descendants(ns + "value").Select(Function(v) v.Value))
    End Sub

    <Fact>
    Sub Delete_RemovesTheRowAndItsValues_AndWorksAgainAfterTheListWasEmptied()
        f.txtDoc.Text = "doc"
        AddProperty("color", "Colour", "Text", "Red", "Blue")
        AddProperty("size", "Size", "Integer")
        f.lstField.Items(0).Selected = True
        f.btnDel.PerformClick()
        Assert.Equal({"size|Size|Integer|True|"}, Rows())
        Dim x = Create()
        ' Deleting color must also drop its values, so the saved model has no value elements left.
        Assert.Empty(x.Descendants(x.Name.Namespace + "value"))
        f.lstField.Items(0).Selected = True
        f.btnDel.PerformClick()
        ' Delete is disabled once the list is empty; the steps below show it becomes usable again.
        Assert.False(f.btnDel.Enabled)
        AddProperty("size", "Size", "Integer")
        f.lstField.Items(0).Selected = True
        f.btnDel.PerformClick()
        Assert.Empty(f.lstField.Items)
    End Sub

    <Fact>
    Sub Create_WritesTheContentModel()
        f.txtDoc.Text = "doc"
        f.txtContentTitle.Text = "My Doc"
        AddProperty("color", "Colour", "Text", "Red", "Blue")
        ' Set after color is added, so this default belongs to size.
        f.txtDefault.Text = "5"
        AddProperty("size", "Size", "Integer")
        Dim x = Create(), ns = x.Name.Namespace
        Assert.Equal("doc:customModel", x.@name)
        Dim space = x.Element(ns + "namespaces").Element(ns + "namespace")
        Assert.Equal("doc.model doc", space.@uri & " " & space.@prefix)
        Dim list = x.Element(ns + "constraints").Element(ns + "constraint")
        Assert.Equal("doc:Values0 LIST Red Blue", String.Join(" ", {list.@name, list.@type}.Concat(list.Descendants(ns + "value").Select(Function(v) v.Value))))
        Dim type = x.Element(ns + "types").Element(ns + "type")
        Assert.Equal("doc:model My Doc", type.@name & " " & type.Element(ns + "title").Value)
        ' Color has no default element, shown here as "-". Only color points at a constraint, so
        ' size ends with an empty last field.
        Assert.Equal({"doc:color|Colour|d:text|true|-|doc:Values0", "doc:size|Size|d:integer|true|5|"},
                     type.Descendants(ns + "property").Select(Function(p) String.Join("|", p.@name, p.Element(ns + "title")?.Value, p.Element(ns + "type")?.Value,
                         p.Element(ns + "mandatory")?.Value, If(p.Element(ns + "default")?.Value, "-"), p.Descendants(ns + "constraint").FirstOrDefault()?.@name)))
        ' Exactly one message is expected for the whole run.
        Assert.Equal({"Done successfully"}, shown)
    End Sub
End Class
