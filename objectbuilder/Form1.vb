''' <summary>
''' Builds an XML content-model definition from fields the user enters: each field has a name,
''' title, type, required flag, default and an optional list of allowed values. Field rows live in
''' the lstField list view, whose five columns and Tag are read back by position when a row is
''' selected, updated or saved. Allowed values live separately in Values as "name,value" strings
''' keyed by field name. Add, update and delete keep the two stores in step. Saving walks the rows
''' twice: first it writes one list constraint per value-carrying row, then one property per row
''' that refers back to that constraint by the same row index.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Looks up the message texts shown to the user by key, such as MSG_DupValue and
    ''' MSG_DisplayLabel.
    ''' </summary>
    Friend ResObjects As New Resources.ResourceManager("objectbuilder.ResObjects", System.Reflection.Assembly.GetExecutingAssembly)
    ''' <summary>
    ''' Allowed values for every field, each stored as "fieldname,value". A field's entries are
    ''' found only by comparing the text before the first comma with its name, so a rename or delete
    ''' must rewrite or remove them here too.
    ''' </summary>
    Dim Values As New ArrayList

    ''' <summary>
    ''' Adds the trimmed text of the value box to the value list unless an equal entry exists. It is
    ''' called from the Add button and the Enter key, and it rethrows errors so those callers show
    ''' them. Example: with "open" listed, typing " open " matches after trimming, and only the
    ''' duplicate message appears.
    ''' </summary>
    Private Sub Accept()
        Try

            Dim ValueDup As Boolean
            Dim i As Integer
            ' A match exits the loop with ValueDup still True. A non-matching entry resets it,
            ' which cannot hide a duplicate, because any match exits at once.
            For i = 0 To lstFieldVal.Items.Count - 1
                If lstFieldVal.Items(i).ToString = txtFieldVal.Text.Trim Then
                    ValueDup = True
                    MsgBox(ResObjects.GetString("MSG_DupValue"), MsgBoxStyle.Information, Me.Text.Trim)
                    Exit For
                Else
                    ValueDup = False
                End If
            Next
            If (ValueDup = False) Then
                ' Empty text is not added. Whitespace-only text never reaches this point, because
                ' txtFieldVal_TextChanged resets it to empty.
                If (txtFieldVal.Text <> "") Then
                    lstFieldVal.Items.Add(txtFieldVal.Text.Trim)
                    txtFieldVal.Text = ""
                End If
            End If
            ' Delete becomes available once there is something to delete; btnDelFieldVal_Click
            ' disables it again when the count reaches zero.
            If (lstFieldVal.Items.Count > 0) Then btnDelFieldVal.Enabled = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Starting state: the first type and required choices are selected, and the values tab (index
    ''' 1) stays disabled until chkAddValues is checked.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbType.SelectedIndex = 0
        cmbRequired.SelectedIndex = 0
        TabControl1.Controls.Item(1).Enabled = False
        txtDefault.Text = ""
    End Sub

    Private Sub btnAddFieldVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFieldVal.Click
        Try
            Accept()
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try
    End Sub

    Private Sub btnDelFieldVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelFieldVal.Click
        Try
            ' SelectedIndex is -1 when nothing is selected, so the click then only rechecks the
            ' button state.
            If (lstFieldVal.SelectedIndex <> -1) Then
                lstFieldVal.Items.RemoveAt(lstFieldVal.SelectedIndex)
            End If
            If (lstFieldVal.Items.Count = 0) Then btnDelFieldVal.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try

    End Sub

    Private Sub txtFieldVal_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFieldVal.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                Accept()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Setting Handled suppresses the typed character, so these characters cannot be typed into an
    ''' allowed value.
    ''' </summary>
    Private Sub txtFieldVal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFieldVal.KeyPress
        Try
            ' These are ASCII codes for comma, period, slash, apostrophe, semicolon, brackets and
            ' asterisk.
            Select Case Asc(e.KeyChar)
                Case 44
                    e.Handled = True
                Case 46
                    e.Handled = True
                Case 47
                    e.Handled = True
                Case 39
                    e.Handled = True
                Case 59
                    e.Handled = True
                Case 93
                    e.Handled = True
                Case 91
                    e.Handled = True
                Case 42
                    e.Handled = True
                Case Else
                    e.Handled = False
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Whitespace-only text is reset to empty. This keeps btnAddFieldVal disabled and ensures
    ''' Accept only sees text with content.
    ''' </summary>
    Private Sub txtFieldVal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFieldVal.TextChanged
        Try
            If Not Trim(txtFieldVal.Text.Trim) = String.Empty Then
                btnAddFieldVal.Enabled = True

            Else
                btnAddFieldVal.Enabled = False
                txtFieldVal.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the picked value into the edit box. Pressing Add afterwards reports it as a
    ''' duplicate, while Delete removes the selected entry by index.
    ''' </summary>
    Private Sub lstFieldVal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFieldVal.SelectedIndexChanged
        Try
            If lstFieldVal.SelectedIndices.Count > 0 Then
                txtFieldVal.Text = lstFieldVal.SelectedItem.ToString
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Only the first type offers a list of allowed values. Choosing another type unchecks
    ''' chkAddValues, and its CheckedChanged handler then disables the values tab and re-enables the
    ''' default box.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If cmbType.SelectedIndex <> 0 Then
            chkAddValues.Enabled = False
            chkAddValues.Checked = False
        Else
            chkAddValues.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A field uses either a value list or a free default, not both. Checking the box clears and
    ''' locks the default, so rows added with values carry an empty default.
    ''' </summary>
    Private Sub chkAddValues_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddValues.CheckedChanged
        If chkAddValues.Checked Then
            TabControl1.Controls.Item(1).Enabled = True
            txtDefault.Text = ""
            txtDefault.Enabled = False
        Else
            txtDefault.Enabled = True
            TabControl1.Controls.Item(1).Enabled = False
        End If
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim index As Integer = 0
        Try


            ' Each failed check shows a message, switches to the tab holding the offending control
            ' and focuses it, then leaves without adding.
            If (txtFieldname.Text = "") Then
                MsgBox(ResObjects.GetString("MSG_DisplayLabel"), MsgBoxStyle.Information, Me.Text.Trim)
                TabControl1.SelectTab(0)
                txtFieldname.Select()
                Exit Sub
            End If
            If (txttitle.Text = "") Then
                MsgBox(ResObjects.GetString("MSG_DisplayLabel"), MsgBoxStyle.Information, Me.Text.Trim)
                TabControl1.SelectTab(0)
                txttitle.Select()
                Exit Sub
            End If

            Dim i As Integer
            ' Field names must be unique, because Values entries and the saved property names are
            ' keyed by them.
            For i = 0 To lstField.Items.Count - 1
                If lstField.Items(i).SubItems(0).Text = txtFieldname.Text Then
                    MsgBox(ResObjects.GetString("MSG_DisplayLabel"), MsgBoxStyle.Information, Me.Text.Trim)
                    TabControl1.SelectTab(0)
                    txtFieldname.Select()
                    Exit Sub
                End If
            Next

            ' A field with the value list switched on must have at least one value.
            If chkAddValues.Checked And lstFieldVal.Items.Count = 0 Then
                MsgBox(ResObjects.GetString("MSG_DisplayLabel"), MsgBoxStyle.Information, Me.Text.Trim)
                TabControl1.SelectTab(1)
                txtFieldVal.Select()
                Exit Sub
            End If

            lstField.Items.Add(txtFieldname.Text.Trim)
            btnDel.Enabled = True
            ' The new row is last, so its index is Count - 1. The sub-items added next fill
            ' columns 1 to 4 (title, type, required, default), which selection, update and save
            ' read back by position.
            index = lstField.Items.Count - 1

            ' The Tag tells btnSave_Click whether to write a list constraint for this row.
            If (chkAddValues.Checked = True) Then
                lstField.Items(index).Tag = "Values"
            Else
                lstField.Items(index).Tag = "NoValues"
            End If
            lstField.Items(index).SubItems.Add(txttitle.Text.Trim)
            lstField.Items(index).SubItems.Add(cmbType.Text)
            lstField.Items(index).SubItems.Add(cmbRequired.Text.Trim)
            lstField.Items(index).SubItems.Add(txtDefault.Text.Trim)


            For i = 0 To lstFieldVal.Items.Count - 1
                ' Each entry is stored as "name,value" and split on the first comma when read
                ' back. Commas are blocked in the field name box, so index 0 is always the field
                ' name and index 1 the whole value.
                If (chkAddValues.Checked = True) Then Values.Add(txtFieldname.Text.Trim & "," & lstFieldVal.Items(i).ToString)
            Next


            ' Unchecking chkAddValues also disables the values tab through its handler. The type,
            ' required and default controls keep their values for the next field.
            lstFieldVal.Items.Clear()
            chkAddValues.Checked = False
            txtFieldname.Text = ""
            txttitle.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ' Removes the selected row together with every Values entry whose name part equals the
        ' row's name.
        If Not lstField.SelectedItems.Count = 0 Then
            btnAdd.Enabled = True
' GoTo Main re-enters the For statement, which restarts j at 0 and re-evaluates Values.Count.
' After each removal the scan therefore begins again on the shortened list, so no entry is skipped
' and no index runs past the end.
Main:       For j As Integer = 0 To Values.Count - 1
                If lstField.SelectedItems(0).SubItems(0).Text = Split(Values.Item(j), ",")(0) Then
                    Values.RemoveAt(j)
                    j -= 1
                    GoTo Main
                End If
            Next

            lstField.SelectedItems(0).Remove()
            If lstField.Items.Count = 0 Then btnDel.Enabled = False

        End If
    End Sub

    Private Sub lstField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstField.SelectedIndexChanged
        Try
            ' Cleared first, so that deselecting or switching rows never shows another field's
            ' values.
            lstFieldVal.Items.Clear()
            If Not lstField.SelectedIndices.Count <= 0 Then
                txtFieldname.Text = lstField.SelectedItems(0).SubItems(0).Text.Trim
                txttitle.Text = lstField.SelectedItems(0).SubItems(1).Text.Trim
                ' Setting the combo selection fires cmbType_SelectedIndexChanged, which unchecks
                ' and disables chkAddValues when the row's type is not the first one.
                cmbType.SelectedItem = lstField.SelectedItems(0).SubItems(2).Text.Trim
                cmbRequired.SelectedItem = lstField.SelectedItems(0).SubItems(3).Text.Trim
                txtDefault.Text = lstField.SelectedItems(0).SubItems(4).Text.Trim

                ' Unchecking first and checking again on any match makes the box show whether this
                ' field owns Values entries. Checking it also clears txtDefault through its
                ' handler, matching the empty default stored for such rows.
                chkAddValues.Checked = False
                For i As Integer = 0 To Values.Count - 1
                    If txtFieldname.Text = Split(Values.Item(i), ",")(0) Then
                        chkAddValues.Checked = True
                        ' With a limit of two parts, the second part is everything after the first
                        ' comma; "status,open" gives "open".
                        lstFieldVal.Items.Add(Split(Values.Item(i), ",", 2)(1))
                    End If
                Next

            End If
        Catch ex As Exception
            MsgBox(ex.Message, , Me.Text)
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A path naming an existing directory is ignored, because no file can be written there.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IO.Directory.Exists(SaveFileDialog1.FileName) Then
                ' The chosen file is created or overwritten, UTF-8 encoded and indented four
                ' spaces per level.
                Dim w As New Xml.XmlTextWriter(SaveFileDialog1.FileName, New System.Text.UTF8Encoding)
                w.Formatting = Xml.Formatting.Indented
                w.Indentation = 4
                ' Must Write this line to start the Xml file -
                w.WriteStartDocument()
                ' Can write comments anywhere in the valid XML file
                w.WriteStartElement("model")
                ' The text of txtDoc is the namespace prefix for every qualified name written
                ' below; "hr", for example, gives "hr:customModel".
                w.WriteAttributeString("name", txtDoc.Text.Trim & ":customModel")
                w.WriteAttributeString("xmlns", "http://www.alfresco.org/model/dictionary/1.0")

                w.WriteComment("Optional meta-data about the model")
                w.WriteStartElement("description")
                w.WriteValue(txtDoc.Text.Trim & " Model")
                w.WriteEndElement()
                w.WriteStartElement("author")
                w.WriteEndElement()
                w.WriteStartElement("version")
                w.WriteValue("1.0")
                w.WriteEndElement()

                w.WriteStartElement("imports")
                w.WriteComment("Import Alfresco Dictionary Definitions")
                w.WriteStartElement("import")
                w.WriteAttributeString("uri", "http://www.alfresco.org/model/dictionary/1.0")
                w.WriteAttributeString("prefix", "d")
                w.WriteEndElement()
                w.WriteComment("Import Alfresco Content Domain Model Definitions")
                w.WriteStartElement("import")
                w.WriteAttributeString("uri", "http://www.alfresco.org/model/content/1.0")
                w.WriteAttributeString("prefix", "cm")
                w.WriteEndElement()
                w.WriteEndElement()

                w.WriteComment("Introduction of new namespaces defined by this model")
                w.WriteComment("NOTE: The following namespace custom.model should be changed to reflect your own namespace")
                w.WriteStartElement("namespaces")
                w.WriteStartElement("namespace")
                w.WriteAttributeString("uri", txtDoc.Text.Trim & ".model")
                w.WriteAttributeString("prefix", txtDoc.Text.Trim)
                w.WriteEndElement()
                w.WriteEndElement()

                w.WriteComment("Definition of new constraints")
                ' Writes one LIST constraint for each row tagged Values, named from the prefix and
                ' the row's index in lstField. Row 2 with prefix hr gives "hr:Values2", and the
                ' indices of rows without values are simply not used.
                w.WriteStartElement("constraints")
                For i As Integer = 0 To lstField.Items.Count - 1
                    If lstField.Items(i).Tag = "Values" Then
                        w.WriteStartElement("constraint")
                        w.WriteAttributeString("name", txtDoc.Text.Trim & ":Values" & i)
                        w.WriteAttributeString("type", "LIST")
                        w.WriteStartElement("parameter")
                        w.WriteAttributeString("name", "allowedValues")
                        w.WriteStartElement("list")
                        For j As Integer = 0 To Values.Count - 1
                            ' Values entries are matched to this row by their name part, the text
                            ' before the first comma.
                            If lstField.Items(i).SubItems.Item(0).Text = Split(Values.Item(j), ",")(0) Then
                                w.WriteStartElement("value")
                                w.WriteValue(Split(Values.Item(j), ",", 2)(1))
                                w.WriteEndElement()
                            End If
                        Next
                        ' Closes list, parameter and constraint, innermost first.
                        w.WriteEndElement()
                        w.WriteEndElement()
                        w.WriteEndElement()
                    End If
                Next
                w.WriteEndElement()

                w.WriteStartElement("types")
                w.WriteStartElement("type")
                w.WriteAttributeString("name", txtDoc.Text.Trim & ":model")
                w.WriteStartElement("title")
                w.WriteValue(txtContentTitle.Text.Trim)
                w.WriteEndElement()
                w.WriteStartElement("parent")
                w.WriteValue("cm:content")
                w.WriteEndElement()
                w.WriteStartElement("properties")

                ' Writes one property per row in list order; i is the same row index used for the
                ' constraint names above.
                For i As Integer = 0 To lstField.Items.Count - 1
                    w.WriteStartElement("property")
                    w.WriteAttributeString("name", txtDoc.Text.Trim & ":" & lstField.Items(i).Text.Trim)
                    w.WriteStartElement("title")
                    w.WriteValue(lstField.Items(i).SubItems(1).Text.Trim)
                    w.WriteEndElement()
                    w.WriteStartElement("type")
                    ' Type and mandatory texts are lowercased, and the type gains the d: prefix
                    ' bound to the imported dictionary; a combo text "Text" becomes "d:text".
                    w.WriteValue("d:" & lstField.Items(i).SubItems(2).Text.Trim.ToLower)
                    w.WriteEndElement()
                    w.WriteStartElement("mandatory")
                    w.WriteValue(lstField.Items(i).SubItems(3).Text.Trim.ToLower)
                    w.WriteEndElement()
                    ' The default element is written only when a default exists, with its text as entered.
                    If Not lstField.Items(i).SubItems(4).Text = "" Then
                        w.WriteStartElement("default")
                        w.WriteValue(lstField.Items(i).SubItems(4).Text.Trim)
                        w.WriteEndElement()
                    End If
                    ' Refers back to the constraint written for this same row index, so the two
                    ' names agree.
                    If lstField.Items(i).Tag = "Values" Then
                        w.WriteStartElement("constraints")
                        w.WriteStartElement("constraint")
                        w.WriteAttributeString("name", txtDoc.Text.Trim & ":Values" & i)
                        w.WriteEndElement()
                        w.WriteEndElement()
                    End If

                    ' Closes property.
                    w.WriteEndElement()
                Next

                ' Closes properties and then type; WriteEndDocument closes the still-open types
                ' and model elements.
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
                w.Close()
                MsgBox("Done successfully")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The prefix typed here ends up inside XML names and the namespace, so spaces are rejected as
    ''' they are typed.
    ''' </summary>
    Private Sub txtDoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress
        If Asc(e.KeyChar) = 32 Then
            e.Handled = True
            MessageBox.Show("White Spaces are not allowed", "Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' Spaces are rejected with a message and commas silently. Blocking commas keeps the
    ''' "name,value" split of Values entries unambiguous.
    ''' </summary>
    Private Sub txtFieldname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFieldname.KeyPress
        If Asc(e.KeyChar) = 32 Then
            e.Handled = True
            MessageBox.Show("White Spaces are not allowed", "Info", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf Asc(e.KeyChar) = 44 Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Not lstField.SelectedIndices.Count = 0 Then
            ' The row's list values are stored again under the edited name, as btnAdd_Click stores
            ' them, and the tag follows them.
            For j As Integer = Values.Count - 1 To 0 Step -1
                ' Walks backwards so that RemoveAt does not shift entries not yet visited. It
                ' matches on the row's old name, so it must run before column 0 is overwritten
                ' below.
                If lstField.SelectedItems(0).SubItems.Item(0).Text = Split(Values.Item(j), ",")(0) Then Values.RemoveAt(j)
            Next
            For i As Integer = 0 To lstFieldVal.Items.Count - 1
                If (chkAddValues.Checked = True) Then Values.Add(txtFieldname.Text.Trim & "," & lstFieldVal.Items(i).ToString)
            Next
            ' A checked box with no values is stored as NoValues, so saving writes no empty
            ' constraint for the row.
            lstField.SelectedItems(0).Tag = If(chkAddValues.Checked And lstFieldVal.Items.Count > 0, "Values", "NoValues")
            lstField.SelectedItems(0).SubItems.Item(0).Text = txtFieldname.Text.Trim
            lstField.SelectedItems(0).SubItems.Item(1).Text = txttitle.Text.Trim
            lstField.SelectedItems(0).SubItems.Item(2).Text = cmbType.Text
            lstField.SelectedItems(0).SubItems.Item(3).Text = cmbRequired.Text
            lstField.SelectedItems(0).SubItems.Item(4).Text = txtDefault.Text.Trim
            ' Deselects the row once the editors' contents have been written back to it.
            lstField.SelectedIndices.Clear()
        End If
    End Sub
End Class
