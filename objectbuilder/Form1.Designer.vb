<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lstField = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GRDocument = New System.Windows.Forms.GroupBox
        Me.txtContentTitle = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDoc = New System.Windows.Forms.TextBox
        Me.GRField = New System.Windows.Forms.GroupBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.chkAddValues = New System.Windows.Forms.CheckBox
        Me.btnDel = New System.Windows.Forms.Button
        Me.txtDefault = New System.Windows.Forms.TextBox
        Me.cmbRequired = New System.Windows.Forms.ComboBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.txtFieldname = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GRFieldVal = New System.Windows.Forms.GroupBox
        Me.lstFieldVal = New System.Windows.Forms.ListBox
        Me.btnDelFieldVal = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnAddFieldVal = New System.Windows.Forms.Button
        Me.txtFieldVal = New System.Windows.Forms.TextBox
        Me.GRSave = New System.Windows.Forms.GroupBox
        Me.btnclose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GRDocument.SuspendLayout()
        Me.GRField.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GRFieldVal.SuspendLayout()
        Me.GRSave.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstField
        '
        Me.lstField.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lstField.FullRowSelect = True
        Me.lstField.Location = New System.Drawing.Point(9, 309)
        Me.lstField.Name = "lstField"
        Me.lstField.Size = New System.Drawing.Size(645, 127)
        Me.lstField.TabIndex = 0
        Me.lstField.UseCompatibleStateImageBehavior = False
        Me.lstField.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Property Name"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Title"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Type"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Required Field"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Defualt Values"
        Me.ColumnHeader5.Width = 123
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Property name :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Type :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Required Field :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Default Values :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Content Name :"
        '
        'GRDocument
        '
        Me.GRDocument.Controls.Add(Me.txtContentTitle)
        Me.GRDocument.Controls.Add(Me.Label8)
        Me.GRDocument.Controls.Add(Me.txtDoc)
        Me.GRDocument.Controls.Add(Me.Label6)
        Me.GRDocument.Location = New System.Drawing.Point(9, 19)
        Me.GRDocument.Name = "GRDocument"
        Me.GRDocument.Size = New System.Drawing.Size(645, 74)
        Me.GRDocument.TabIndex = 8
        Me.GRDocument.TabStop = False
        Me.GRDocument.Text = "Custom Content Model"
        '
        'txtContentTitle
        '
        Me.txtContentTitle.Location = New System.Drawing.Point(116, 49)
        Me.txtContentTitle.Name = "txtContentTitle"
        Me.txtContentTitle.Size = New System.Drawing.Size(412, 20)
        Me.txtContentTitle.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Content Title :"
        '
        'txtDoc
        '
        Me.txtDoc.Location = New System.Drawing.Point(116, 23)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(412, 20)
        Me.txtDoc.TabIndex = 8
        '
        'GRField
        '
        Me.GRField.Controls.Add(Me.btnUpdate)
        Me.GRField.Controls.Add(Me.chkAddValues)
        Me.GRField.Controls.Add(Me.btnDel)
        Me.GRField.Controls.Add(Me.txtDefault)
        Me.GRField.Controls.Add(Me.cmbRequired)
        Me.GRField.Controls.Add(Me.btnAdd)
        Me.GRField.Controls.Add(Me.cmbType)
        Me.GRField.Controls.Add(Me.txttitle)
        Me.GRField.Controls.Add(Me.txtFieldname)
        Me.GRField.Controls.Add(Me.Label1)
        Me.GRField.Controls.Add(Me.Label2)
        Me.GRField.Controls.Add(Me.Label5)
        Me.GRField.Controls.Add(Me.Label3)
        Me.GRField.Controls.Add(Me.Label4)
        Me.GRField.Location = New System.Drawing.Point(9, 110)
        Me.GRField.Name = "GRField"
        Me.GRField.Size = New System.Drawing.Size(645, 179)
        Me.GRField.TabIndex = 9
        Me.GRField.TabStop = False
        Me.GRField.Text = "Optional Field"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(534, 149)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(53, 23)
        Me.btnUpdate.TabIndex = 14
        Me.btnUpdate.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.btnUpdate, "Update to the property list")
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'chkAddValues
        '
        Me.chkAddValues.AutoSize = True
        Me.chkAddValues.Location = New System.Drawing.Point(309, 92)
        Me.chkAddValues.Name = "chkAddValues"
        Me.chkAddValues.Size = New System.Drawing.Size(79, 17)
        Me.chkAddValues.TabIndex = 3
        Me.chkAddValues.Text = "Add Values"
        Me.ToolTip1.SetToolTip(Me.chkAddValues, "Add drop down list values")
        Me.chkAddValues.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(588, 149)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(49, 23)
        Me.btnDel.TabIndex = 11
        Me.btnDel.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDel, "Delete from the Property list")
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'txtDefault
        '
        Me.txtDefault.Location = New System.Drawing.Point(116, 151)
        Me.txtDefault.Name = "txtDefault"
        Me.txtDefault.Size = New System.Drawing.Size(412, 20)
        Me.txtDefault.TabIndex = 13
        '
        'cmbRequired
        '
        Me.cmbRequired.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRequired.FormattingEnabled = True
        Me.cmbRequired.Items.AddRange(New Object() {"True", "False"})
        Me.cmbRequired.Location = New System.Drawing.Point(116, 116)
        Me.cmbRequired.Name = "cmbRequired"
        Me.cmbRequired.Size = New System.Drawing.Size(160, 21)
        Me.cmbRequired.TabIndex = 12
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(550, 23)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(85, 23)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Add to the property list")
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Text", "Integer", "Double", "Date", "Datetime", "Boolean"})
        Me.cmbType.Location = New System.Drawing.Point(116, 89)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(160, 21)
        Me.cmbType.TabIndex = 11
        '
        'txttitle
        '
        Me.txttitle.Location = New System.Drawing.Point(116, 57)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(412, 20)
        Me.txttitle.TabIndex = 10
        '
        'txtFieldname
        '
        Me.txtFieldname.Location = New System.Drawing.Point(116, 23)
        Me.txtFieldname.Name = "txtFieldname"
        Me.txtFieldname.Size = New System.Drawing.Size(412, 20)
        Me.txtFieldname.TabIndex = 9
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(679, 484)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GRDocument)
        Me.TabPage1.Controls.Add(Me.lstField)
        Me.TabPage1.Controls.Add(Me.GRField)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(671, 458)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Add Document"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GRFieldVal)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(671, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Add drop down Values"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GRFieldVal
        '
        Me.GRFieldVal.Controls.Add(Me.lstFieldVal)
        Me.GRFieldVal.Controls.Add(Me.btnDelFieldVal)
        Me.GRFieldVal.Controls.Add(Me.Label7)
        Me.GRFieldVal.Controls.Add(Me.btnAddFieldVal)
        Me.GRFieldVal.Controls.Add(Me.txtFieldVal)
        Me.GRFieldVal.Location = New System.Drawing.Point(20, 35)
        Me.GRFieldVal.Name = "GRFieldVal"
        Me.GRFieldVal.Size = New System.Drawing.Size(447, 210)
        Me.GRFieldVal.TabIndex = 4
        Me.GRFieldVal.TabStop = False
        Me.GRFieldVal.Text = "Drop down Values"
        '
        'lstFieldVal
        '
        Me.lstFieldVal.FormattingEnabled = True
        Me.lstFieldVal.Location = New System.Drawing.Point(43, 85)
        Me.lstFieldVal.Name = "lstFieldVal"
        Me.lstFieldVal.Size = New System.Drawing.Size(285, 95)
        Me.lstFieldVal.TabIndex = 9
        '
        'btnDelFieldVal
        '
        Me.btnDelFieldVal.Location = New System.Drawing.Point(357, 85)
        Me.btnDelFieldVal.Name = "btnDelFieldVal"
        Me.btnDelFieldVal.Size = New System.Drawing.Size(75, 23)
        Me.btnDelFieldVal.TabIndex = 4
        Me.btnDelFieldVal.Text = "Delete"
        Me.btnDelFieldVal.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Value :"
        '
        'btnAddFieldVal
        '
        Me.btnAddFieldVal.Location = New System.Drawing.Point(357, 19)
        Me.btnAddFieldVal.Name = "btnAddFieldVal"
        Me.btnAddFieldVal.Size = New System.Drawing.Size(75, 23)
        Me.btnAddFieldVal.TabIndex = 3
        Me.btnAddFieldVal.Text = "Add"
        Me.btnAddFieldVal.UseVisualStyleBackColor = True
        '
        'txtFieldVal
        '
        Me.txtFieldVal.Location = New System.Drawing.Point(140, 19)
        Me.txtFieldVal.Name = "txtFieldVal"
        Me.txtFieldVal.Size = New System.Drawing.Size(188, 20)
        Me.txtFieldVal.TabIndex = 1
        '
        'GRSave
        '
        Me.GRSave.Controls.Add(Me.btnclose)
        Me.GRSave.Controls.Add(Me.btnSave)
        Me.GRSave.Location = New System.Drawing.Point(12, 504)
        Me.GRSave.Name = "GRSave"
        Me.GRSave.Size = New System.Drawing.Size(675, 52)
        Me.GRSave.TabIndex = 13
        Me.GRSave.TabStop = False
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(342, 19)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 23)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "Cancel"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(246, 19)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Create"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "XML Files|*.xml"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 575)
        Me.Controls.Add(Me.GRSave)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Content Model Creator"
        Me.GRDocument.ResumeLayout(False)
        Me.GRDocument.PerformLayout()
        Me.GRField.ResumeLayout(False)
        Me.GRField.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GRFieldVal.ResumeLayout(False)
        Me.GRFieldVal.PerformLayout()
        Me.GRSave.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstField As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GRDocument As System.Windows.Forms.GroupBox
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents GRField As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtDefault As System.Windows.Forms.TextBox
    Friend WithEvents cmbRequired As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents txtFieldname As System.Windows.Forms.TextBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkAddValues As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GRFieldVal As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelFieldVal As System.Windows.Forms.Button
    Friend WithEvents btnAddFieldVal As System.Windows.Forms.Button
    Friend WithEvents txtFieldVal As System.Windows.Forms.TextBox
    Friend WithEvents GRSave As System.Windows.Forms.GroupBox
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lstFieldVal As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtContentTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button

End Class
