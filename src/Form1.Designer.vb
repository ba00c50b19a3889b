<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.radioMif = New System.Windows.Forms.RadioButton()
        Me.radioCon = New System.Windows.Forms.RadioButton()
        Me.txtOutPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bttnCopy = New System.Windows.Forms.Button()
        Me.cmbDatum = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bttnStart = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbColumns = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.bttnBrowse = New System.Windows.Forms.Button()
        Me.txtInPath = New System.Windows.Forms.TextBox()
        Me.bttnAbout = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbCM = New System.Windows.Forms.ComboBox()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabContourPage = New System.Windows.Forms.TabPage()
        Me.tabfaultPage = New System.Windows.Forms.TabPage()
        Me.cmbFaultCM = New System.Windows.Forms.ComboBox()
        Me.cmbFaultDatum = New System.Windows.Forms.ComboBox()
        Me.txtFalOut = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bttnFalCopy = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFalFile = New System.Windows.Forms.TextBox()
        Me.bttnBrowseFal = New System.Windows.Forms.Button()
        Me.bttnFaultStart = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OpenFileDialogFal = New System.Windows.Forms.OpenFileDialog()
        Me.txtFalStatus = New System.Windows.Forms.TextBox()
        Me.bttnFalLoad = New System.Windows.Forms.Button()
        Me.tabControl.SuspendLayout()
        Me.tabContourPage.SuspendLayout()
        Me.tabfaultPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'radioMif
        '
        Me.radioMif.AutoSize = True
        Me.radioMif.Checked = True
        Me.radioMif.Location = New System.Drawing.Point(6, 12)
        Me.radioMif.Name = "radioMif"
        Me.radioMif.Size = New System.Drawing.Size(78, 17)
        Me.radioMif.TabIndex = 0
        Me.radioMif.TabStop = True
        Me.radioMif.Text = "MIF 2 CON"
        Me.ToolTip1.SetToolTip(Me.radioMif, "MapInfo Interchange File to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Petrosys Ascii Data")
        Me.radioMif.UseVisualStyleBackColor = True
        '
        'radioCon
        '
        Me.radioCon.AutoSize = True
        Me.radioCon.Location = New System.Drawing.Point(90, 12)
        Me.radioCon.Name = "radioCon"
        Me.radioCon.Size = New System.Drawing.Size(78, 17)
        Me.radioCon.TabIndex = 1
        Me.radioCon.Text = "CON 2 MIF"
        Me.ToolTip1.SetToolTip(Me.radioCon, "Petrosys Ascii Data to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MapInfo Interchange File")
        Me.radioCon.UseVisualStyleBackColor = True
        '
        'txtOutPath
        '
        Me.txtOutPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutPath.Location = New System.Drawing.Point(70, 61)
        Me.txtOutPath.Name = "txtOutPath"
        Me.txtOutPath.Size = New System.Drawing.Size(473, 20)
        Me.txtOutPath.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Input File:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Output File:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'bttnCopy
        '
        Me.bttnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnCopy.Location = New System.Drawing.Point(549, 59)
        Me.bttnCopy.Name = "bttnCopy"
        Me.bttnCopy.Size = New System.Drawing.Size(75, 23)
        Me.bttnCopy.TabIndex = 7
        Me.bttnCopy.Text = "Copy ^"
        Me.bttnCopy.UseVisualStyleBackColor = True
        '
        'cmbDatum
        '
        Me.cmbDatum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDatum.FormattingEnabled = True
        Me.cmbDatum.Items.AddRange(New Object() {"12", "13", "104", "116"})
        Me.cmbDatum.Location = New System.Drawing.Point(70, 87)
        Me.cmbDatum.Name = "cmbDatum"
        Me.cmbDatum.Size = New System.Drawing.Size(248, 21)
        Me.cmbDatum.TabIndex = 8
        Me.cmbDatum.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Datum:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label3, "Australia Datums" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12   - AGD66" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "13   - AGD84" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "104" & _
                " - WGS84" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "116 - GDA94")
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(324, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Central Meridian:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label4, "eg 141 = Zone 54" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     147 = Zone 55")
        Me.Label4.Visible = False
        '
        'bttnStart
        '
        Me.bttnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnStart.Location = New System.Drawing.Point(549, 85)
        Me.bttnStart.Name = "bttnStart"
        Me.bttnStart.Size = New System.Drawing.Size(75, 23)
        Me.bttnStart.TabIndex = 13
        Me.bttnStart.Text = "Start"
        Me.bttnStart.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Choose Value Column"
        '
        'cmbColumns
        '
        Me.cmbColumns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbColumns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColumns.Enabled = False
        Me.cmbColumns.FormattingEnabled = True
        Me.cmbColumns.Location = New System.Drawing.Point(123, 87)
        Me.cmbColumns.Name = "cmbColumns"
        Me.cmbColumns.Size = New System.Drawing.Size(420, 21)
        Me.cmbColumns.TabIndex = 15
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "MapInfo Interchange Files (*.mif)|*.mif"
        Me.OpenFileDialog1.Title = "Choose a .mif File"
        '
        'bttnBrowse
        '
        Me.bttnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnBrowse.Location = New System.Drawing.Point(549, 33)
        Me.bttnBrowse.Name = "bttnBrowse"
        Me.bttnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.bttnBrowse.TabIndex = 6
        Me.bttnBrowse.Text = "Browse"
        Me.bttnBrowse.UseVisualStyleBackColor = True
        '
        'txtInPath
        '
        Me.txtInPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInPath.Location = New System.Drawing.Point(70, 35)
        Me.txtInPath.Name = "txtInPath"
        Me.txtInPath.Size = New System.Drawing.Size(473, 20)
        Me.txtInPath.TabIndex = 2
        '
        'bttnAbout
        '
        Me.bttnAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnAbout.Location = New System.Drawing.Point(575, 5)
        Me.bttnAbout.Name = "bttnAbout"
        Me.bttnAbout.Size = New System.Drawing.Size(75, 23)
        Me.bttnAbout.TabIndex = 17
        Me.bttnAbout.Text = "About"
        Me.bttnAbout.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Datum:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label9, "Australia Datums" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12   - AGD66" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "13   - AGD84" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "104" & _
                " - WGS84" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "116 - GDA94")
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(327, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Central Meridian:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label10, "eg 141 = Zone 54" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     147 = Zone 55")
        '
        'cmbCM
        '
        Me.cmbCM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCM.FormattingEnabled = True
        Me.cmbCM.Items.AddRange(New Object() {"117", "123", "129", "135", "141", "147", "153"})
        Me.cmbCM.Location = New System.Drawing.Point(416, 87)
        Me.cmbCM.Name = "cmbCM"
        Me.cmbCM.Size = New System.Drawing.Size(127, 21)
        Me.cmbCM.TabIndex = 18
        Me.cmbCM.Visible = False
        '
        'tabControl
        '
        Me.tabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl.Controls.Add(Me.tabContourPage)
        Me.tabControl.Controls.Add(Me.tabfaultPage)
        Me.tabControl.Location = New System.Drawing.Point(12, 12)
        Me.tabControl.Multiline = True
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(638, 144)
        Me.tabControl.TabIndex = 19
        '
        'tabContourPage
        '
        Me.tabContourPage.BackColor = System.Drawing.SystemColors.Control
        Me.tabContourPage.Controls.Add(Me.radioMif)
        Me.tabContourPage.Controls.Add(Me.Label3)
        Me.tabContourPage.Controls.Add(Me.cmbCM)
        Me.tabContourPage.Controls.Add(Me.radioCon)
        Me.tabContourPage.Controls.Add(Me.txtInPath)
        Me.tabContourPage.Controls.Add(Me.txtOutPath)
        Me.tabContourPage.Controls.Add(Me.bttnStart)
        Me.tabContourPage.Controls.Add(Me.Label1)
        Me.tabContourPage.Controls.Add(Me.Label2)
        Me.tabContourPage.Controls.Add(Me.Label4)
        Me.tabContourPage.Controls.Add(Me.bttnBrowse)
        Me.tabContourPage.Controls.Add(Me.cmbDatum)
        Me.tabContourPage.Controls.Add(Me.bttnCopy)
        Me.tabContourPage.Controls.Add(Me.Label6)
        Me.tabContourPage.Controls.Add(Me.cmbColumns)
        Me.tabContourPage.Location = New System.Drawing.Point(4, 22)
        Me.tabContourPage.Name = "tabContourPage"
        Me.tabContourPage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabContourPage.Size = New System.Drawing.Size(630, 118)
        Me.tabContourPage.TabIndex = 0
        Me.tabContourPage.Text = "Contour Conversion"
        '
        'tabfaultPage
        '
        Me.tabfaultPage.BackColor = System.Drawing.SystemColors.Control
        Me.tabfaultPage.Controls.Add(Me.bttnFalLoad)
        Me.tabfaultPage.Controls.Add(Me.txtFalStatus)
        Me.tabfaultPage.Controls.Add(Me.Label9)
        Me.tabfaultPage.Controls.Add(Me.cmbFaultCM)
        Me.tabfaultPage.Controls.Add(Me.Label10)
        Me.tabfaultPage.Controls.Add(Me.cmbFaultDatum)
        Me.tabfaultPage.Controls.Add(Me.txtFalOut)
        Me.tabfaultPage.Controls.Add(Me.Label8)
        Me.tabfaultPage.Controls.Add(Me.bttnFalCopy)
        Me.tabfaultPage.Controls.Add(Me.Label7)
        Me.tabfaultPage.Controls.Add(Me.txtFalFile)
        Me.tabfaultPage.Controls.Add(Me.bttnBrowseFal)
        Me.tabfaultPage.Controls.Add(Me.bttnFaultStart)
        Me.tabfaultPage.Location = New System.Drawing.Point(4, 22)
        Me.tabfaultPage.Name = "tabfaultPage"
        Me.tabfaultPage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabfaultPage.Size = New System.Drawing.Size(630, 118)
        Me.tabfaultPage.TabIndex = 1
        Me.tabfaultPage.Text = "Fault Conversion"
        '
        'cmbFaultCM
        '
        Me.cmbFaultCM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFaultCM.FormattingEnabled = True
        Me.cmbFaultCM.Items.AddRange(New Object() {"117", "123", "129", "135", "141", "147", "153"})
        Me.cmbFaultCM.Location = New System.Drawing.Point(419, 66)
        Me.cmbFaultCM.Name = "cmbFaultCM"
        Me.cmbFaultCM.Size = New System.Drawing.Size(124, 21)
        Me.cmbFaultCM.TabIndex = 22
        '
        'cmbFaultDatum
        '
        Me.cmbFaultDatum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFaultDatum.FormattingEnabled = True
        Me.cmbFaultDatum.Items.AddRange(New Object() {"12", "13", "104", "116"})
        Me.cmbFaultDatum.Location = New System.Drawing.Point(73, 66)
        Me.cmbFaultDatum.Name = "cmbFaultDatum"
        Me.cmbFaultDatum.Size = New System.Drawing.Size(248, 21)
        Me.cmbFaultDatum.TabIndex = 19
        '
        'txtFalOut
        '
        Me.txtFalOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFalOut.Location = New System.Drawing.Point(73, 37)
        Me.txtFalOut.Name = "txtFalOut"
        Me.txtFalOut.Size = New System.Drawing.Size(470, 20)
        Me.txtFalOut.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Output File:"
        '
        'bttnFalCopy
        '
        Me.bttnFalCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnFalCopy.Location = New System.Drawing.Point(549, 35)
        Me.bttnFalCopy.Name = "bttnFalCopy"
        Me.bttnFalCopy.Size = New System.Drawing.Size(75, 23)
        Me.bttnFalCopy.TabIndex = 4
        Me.bttnFalCopy.Text = "Copy^"
        Me.bttnFalCopy.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Fault File:"
        '
        'txtFalFile
        '
        Me.txtFalFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFalFile.Location = New System.Drawing.Point(73, 8)
        Me.txtFalFile.Name = "txtFalFile"
        Me.txtFalFile.Size = New System.Drawing.Size(470, 20)
        Me.txtFalFile.TabIndex = 2
        '
        'bttnBrowseFal
        '
        Me.bttnBrowseFal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnBrowseFal.Location = New System.Drawing.Point(549, 6)
        Me.bttnBrowseFal.Name = "bttnBrowseFal"
        Me.bttnBrowseFal.Size = New System.Drawing.Size(75, 23)
        Me.bttnBrowseFal.TabIndex = 1
        Me.bttnBrowseFal.Text = "Browse"
        Me.bttnBrowseFal.UseVisualStyleBackColor = True
        '
        'bttnFaultStart
        '
        Me.bttnFaultStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnFaultStart.Location = New System.Drawing.Point(549, 91)
        Me.bttnFaultStart.Name = "bttnFaultStart"
        Me.bttnFaultStart.Size = New System.Drawing.Size(75, 23)
        Me.bttnFaultStart.TabIndex = 0
        Me.bttnFaultStart.Text = "Start"
        Me.bttnFaultStart.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(441, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 12)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "v1.0 ElvoVio Utility 2010/01"
        '
        'OpenFileDialogFal
        '
        Me.OpenFileDialogFal.DefaultExt = "fal"
        Me.OpenFileDialogFal.FileName = "OpenFileDialog2"
        Me.OpenFileDialogFal.Filter = "Fault File|*.fal"
        Me.OpenFileDialogFal.Title = "Choose a .fal file"
        '
        'txtFalStatus
        '
        Me.txtFalStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFalStatus.Location = New System.Drawing.Point(73, 93)
        Me.txtFalStatus.Name = "txtFalStatus"
        Me.txtFalStatus.ReadOnly = True
        Me.txtFalStatus.Size = New System.Drawing.Size(470, 20)
        Me.txtFalStatus.TabIndex = 23
        Me.txtFalStatus.Text = "Enter parameters and click Start to begin"
        Me.txtFalStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bttnFalLoad
        '
        Me.bttnFalLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnFalLoad.Location = New System.Drawing.Point(549, 64)
        Me.bttnFalLoad.Name = "bttnFalLoad"
        Me.bttnFalLoad.Size = New System.Drawing.Size(75, 23)
        Me.bttnFalLoad.TabIndex = 24
        Me.bttnFalLoad.Text = "Load Info"
        Me.bttnFalLoad.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 168)
        Me.Controls.Add(Me.bttnAbout)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 202)
        Me.MinimumSize = New System.Drawing.Size(455, 202)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MIF to Petrosys Conversion"
        Me.tabControl.ResumeLayout(False)
        Me.tabContourPage.ResumeLayout(False)
        Me.tabContourPage.PerformLayout()
        Me.tabfaultPage.ResumeLayout(False)
        Me.tabfaultPage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radioMif As System.Windows.Forms.RadioButton
    Friend WithEvents radioCon As System.Windows.Forms.RadioButton
    Friend WithEvents txtOutPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bttnCopy As System.Windows.Forms.Button
    Friend WithEvents cmbDatum As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bttnStart As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbColumns As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bttnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtInPath As System.Windows.Forms.TextBox
    Friend WithEvents bttnAbout As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbCM As System.Windows.Forms.ComboBox
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabContourPage As System.Windows.Forms.TabPage
    Friend WithEvents tabfaultPage As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bttnFaultStart As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFalFile As System.Windows.Forms.TextBox
    Friend WithEvents bttnBrowseFal As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogFal As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtFalOut As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents bttnFalCopy As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbFaultCM As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbFaultDatum As System.Windows.Forms.ComboBox
    Friend WithEvents txtFalStatus As System.Windows.Forms.TextBox
    Friend WithEvents bttnFalLoad As System.Windows.Forms.Button

End Class
