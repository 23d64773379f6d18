Partial Class fConfig
    Inherits System.Windows.Forms.Form

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fConfig))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bApply = New System.Windows.Forms.Button()
        Me.bSave = New System.Windows.Forms.Button()
        Me.cJobId = New System.Windows.Forms.ComboBox()
        Me.createJob = New System.Windows.Forms.Button()
        Me.delJob = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.tSelJob = New System.Windows.Forms.TextBox()
        Me.bRename = New System.Windows.Forms.Button()
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox()
        Me.tChecked = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.cShiftKey = New System.Windows.Forms.CheckBox()
        Me.tKeyCode = New System.Windows.Forms.TextBox()
        Me.cAltKey = New System.Windows.Forms.CheckBox()
        Me.cCtrlKey = New System.Windows.Forms.CheckBox()
        Me.RichTextBox6 = New System.Windows.Forms.RichTextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox8 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk65 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me._wizRadioButton3 = New System.Windows.Forms.RadioButton()
        Me._wizRadioButton2 = New System.Windows.Forms.RadioButton()
        Me._wizRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me._wizWin = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me._wizGUID = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._wizInt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._wizInst = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._wizIP = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tWCUrl = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FilterHelp = New System.Windows.Forms.GroupBox()
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox()
        Me.IndexFilterGroup = New System.Windows.Forms.GroupBox()
        Me.cUseFilterProcess = New System.Windows.Forms.CheckBox()
        Me.lTo = New System.Windows.Forms.Label()
        Me.tFilterValueTo = New System.Windows.Forms.TextBox()
        Me.bDelFilter = New System.Windows.Forms.Button()
        Me.tFilterValue = New System.Windows.Forms.TextBox()
        Me.bFilterRemove = New System.Windows.Forms.Button()
        Me.bFilterAdd = New System.Windows.Forms.Button()
        Me.tFilter = New System.Windows.Forms.ListBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lFrom = New System.Windows.Forms.Label()
        Me.tFilterField = New System.Windows.Forms.ComboBox()
        Me.cUseIndexFilter = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.G3 = New System.Windows.Forms.GroupBox()
        Me.cbxClip = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ContextRight = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ContextLeft = New System.Windows.Forms.NumericUpDown()
        Me.rbSearch4 = New System.Windows.Forms.RadioButton()
        Me.cForceResult = New System.Windows.Forms.CheckBox()
        Me.cWildCards = New System.Windows.Forms.CheckBox()
        Me.rbSearch2 = New System.Windows.Forms.RadioButton()
        Me.rbSearch3 = New System.Windows.Forms.RadioButton()
        Me.rbSearch1 = New System.Windows.Forms.RadioButton()
        Me.G2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tKeyCombi = New System.Windows.Forms.TextBox()
        Me.G1 = New System.Windows.Forms.GroupBox()
        Me.lbWF = New System.Windows.Forms.TextBox()
        Me.cFields = New System.Windows.Forms.CheckedListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DW4 = New System.Windows.Forms.GroupBox()
        Me.rbJobArchive = New System.Windows.Forms.RadioButton()
        Me.rbGoogle = New System.Windows.Forms.RadioButton()
        Me.rbClip = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.tWebClientFile = New System.Windows.Forms.TextBox()
        Me.rbWebClient = New System.Windows.Forms.RadioButton()
        Me.G4 = New System.Windows.Forms.GroupBox()
        Me.cUseProcess = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cProzess = New System.Windows.Forms.ComboBox()
        Me.rbADF5 = New System.Windows.Forms.RadioButton()
        Me.loadDW5Archiv = New System.Windows.Forms.Button()
        Me.cDW5Archives = New System.Windows.Forms.ComboBox()
        Me.rbADF4 = New System.Windows.Forms.RadioButton()
        Me.openDW4Adf = New System.Windows.Forms.Button()
        Me.tDW4Archiv = New System.Windows.Forms.TextBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tpJobArchiv = New System.Windows.Forms.TabPage()
        Me.pnlJobArchiv = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.jaResultID = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.jaUser = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.jaTest = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.jaSignature = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.jaURL = New System.Windows.Forms.TextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.jaClipBoard = New System.Windows.Forms.TextBox()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.FilterHelp.SuspendLayout()
        Me.IndexFilterGroup.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.G3.SuspendLayout()
        CType(Me.ContextRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContextLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G2.SuspendLayout()
        Me.G1.SuspendLayout()
        Me.DW4.SuspendLayout()
        Me.G4.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.tpJobArchiv.SuspendLayout()
        Me.pnlJobArchiv.SuspendLayout()
        CType(Me.jaResultID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog
        '
        '
        'RichTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, "RichTextBox1")
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        '
        'RichTextBox3
        '
        resources.ApplyResources(Me.RichTextBox3, "RichTextBox3")
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.bCancel, "bCancel")
        Me.bCancel.Name = "bCancel"
        Me.bCancel.TabStop = False
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bApply
        '
        resources.ApplyResources(Me.bApply, "bApply")
        Me.bApply.Name = "bApply"
        Me.bApply.TabStop = False
        Me.bApply.UseVisualStyleBackColor = True
        '
        'bSave
        '
        resources.ApplyResources(Me.bSave, "bSave")
        Me.bSave.Name = "bSave"
        Me.bSave.TabStop = False
        Me.bSave.UseVisualStyleBackColor = True
        '
        'cJobId
        '
        Me.cJobId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cJobId.FormattingEnabled = True
        resources.ApplyResources(Me.cJobId, "cJobId")
        Me.cJobId.Name = "cJobId"
        '
        'createJob
        '
        resources.ApplyResources(Me.createJob, "createJob")
        Me.createJob.Name = "createJob"
        Me.createJob.TabStop = False
        Me.createJob.UseVisualStyleBackColor = True
        '
        'delJob
        '
        resources.ApplyResources(Me.delJob, "delJob")
        Me.delJob.Name = "delJob"
        Me.delJob.UseVisualStyleBackColor = True
        '
        'label4
        '
        resources.ApplyResources(Me.label4, "label4")
        Me.label4.Name = "label4"
        '
        'tSelJob
        '
        resources.ApplyResources(Me.tSelJob, "tSelJob")
        Me.tSelJob.Name = "tSelJob"
        Me.tSelJob.TabStop = False
        '
        'bRename
        '
        resources.ApplyResources(Me.bRename, "bRename")
        Me.bRename.Name = "bRename"
        Me.bRename.TabStop = False
        Me.bRename.UseVisualStyleBackColor = True
        '
        'RichTextBox5
        '
        resources.ApplyResources(Me.RichTextBox5, "RichTextBox5")
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.ReadOnly = True
        '
        'tChecked
        '
        resources.ApplyResources(Me.tChecked, "tChecked")
        Me.tChecked.Name = "tChecked"
        '
        'cShiftKey
        '
        resources.ApplyResources(Me.cShiftKey, "cShiftKey")
        Me.cShiftKey.Name = "cShiftKey"
        Me.cShiftKey.UseVisualStyleBackColor = True
        '
        'tKeyCode
        '
        resources.ApplyResources(Me.tKeyCode, "tKeyCode")
        Me.tKeyCode.Name = "tKeyCode"
        Me.tKeyCode.ReadOnly = True
        '
        'cAltKey
        '
        resources.ApplyResources(Me.cAltKey, "cAltKey")
        Me.cAltKey.Name = "cAltKey"
        Me.cAltKey.UseVisualStyleBackColor = True
        '
        'cCtrlKey
        '
        resources.ApplyResources(Me.cCtrlKey, "cCtrlKey")
        Me.cCtrlKey.Name = "cCtrlKey"
        Me.cCtrlKey.UseVisualStyleBackColor = True
        '
        'RichTextBox6
        '
        Me.RichTextBox6.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.RichTextBox6, "RichTextBox6")
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.ReadOnly = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.Name = "ListBox1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Sorted = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RichTextBox8)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'RichTextBox8
        '
        Me.RichTextBox8.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.RichTextBox8, "RichTextBox8")
        Me.RichTextBox8.Name = "RichTextBox8"
        Me.RichTextBox8.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox2)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.tWCUrl)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chk65)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me._wizWin)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me._wizGUID)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me._wizInt)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me._wizInst)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me._wizIP)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chk65
        '
        resources.ApplyResources(Me.chk65, "chk65")
        Me.chk65.Name = "chk65"
        Me.chk65.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._wizRadioButton3)
        Me.GroupBox5.Controls.Add(Me._wizRadioButton2)
        Me.GroupBox5.Controls.Add(Me._wizRadioButton1)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        '_wizRadioButton3
        '
        resources.ApplyResources(Me._wizRadioButton3, "_wizRadioButton3")
        Me._wizRadioButton3.Checked = True
        Me._wizRadioButton3.Name = "_wizRadioButton3"
        Me._wizRadioButton3.TabStop = True
        Me._wizRadioButton3.UseVisualStyleBackColor = True
        '
        '_wizRadioButton2
        '
        resources.ApplyResources(Me._wizRadioButton2, "_wizRadioButton2")
        Me._wizRadioButton2.Name = "_wizRadioButton2"
        Me._wizRadioButton2.UseVisualStyleBackColor = True
        '
        '_wizRadioButton1
        '
        resources.ApplyResources(Me._wizRadioButton1, "_wizRadioButton1")
        Me._wizRadioButton1.Name = "_wizRadioButton1"
        Me._wizRadioButton1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        '_wizWin
        '
        resources.ApplyResources(Me._wizWin, "_wizWin")
        Me._wizWin.Name = "_wizWin"
        Me._wizWin.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        '_wizGUID
        '
        resources.ApplyResources(Me._wizGUID, "_wizGUID")
        Me._wizGUID.Name = "_wizGUID"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        '_wizInt
        '
        resources.ApplyResources(Me._wizInt, "_wizInt")
        Me._wizInt.Name = "_wizInt"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        '_wizInst
        '
        resources.ApplyResources(Me._wizInst, "_wizInst")
        Me._wizInst.Name = "_wizInst"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        '_wizIP
        '
        resources.ApplyResources(Me._wizIP, "_wizIP")
        Me._wizIP.Name = "_wizIP"
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'tWCUrl
        '
        resources.ApplyResources(Me.tWCUrl, "tWCUrl")
        Me.tWCUrl.Name = "tWCUrl"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.FilterHelp)
        Me.TabPage3.Controls.Add(Me.IndexFilterGroup)
        Me.TabPage3.Controls.Add(Me.cUseIndexFilter)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'FilterHelp
        '
        Me.FilterHelp.Controls.Add(Me.RichTextBox4)
        resources.ApplyResources(Me.FilterHelp, "FilterHelp")
        Me.FilterHelp.Name = "FilterHelp"
        Me.FilterHelp.TabStop = False
        '
        'RichTextBox4
        '
        Me.RichTextBox4.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.RichTextBox4, "RichTextBox4")
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ReadOnly = True
        '
        'IndexFilterGroup
        '
        Me.IndexFilterGroup.Controls.Add(Me.cUseFilterProcess)
        Me.IndexFilterGroup.Controls.Add(Me.lTo)
        Me.IndexFilterGroup.Controls.Add(Me.tFilterValueTo)
        Me.IndexFilterGroup.Controls.Add(Me.bDelFilter)
        Me.IndexFilterGroup.Controls.Add(Me.tFilterValue)
        Me.IndexFilterGroup.Controls.Add(Me.bFilterRemove)
        Me.IndexFilterGroup.Controls.Add(Me.bFilterAdd)
        Me.IndexFilterGroup.Controls.Add(Me.tFilter)
        Me.IndexFilterGroup.Controls.Add(Me.Label13)
        Me.IndexFilterGroup.Controls.Add(Me.lFrom)
        Me.IndexFilterGroup.Controls.Add(Me.tFilterField)
        resources.ApplyResources(Me.IndexFilterGroup, "IndexFilterGroup")
        Me.IndexFilterGroup.Name = "IndexFilterGroup"
        Me.IndexFilterGroup.TabStop = False
        '
        'cUseFilterProcess
        '
        resources.ApplyResources(Me.cUseFilterProcess, "cUseFilterProcess")
        Me.cUseFilterProcess.Name = "cUseFilterProcess"
        Me.cUseFilterProcess.UseVisualStyleBackColor = True
        '
        'lTo
        '
        resources.ApplyResources(Me.lTo, "lTo")
        Me.lTo.Name = "lTo"
        '
        'tFilterValueTo
        '
        resources.ApplyResources(Me.tFilterValueTo, "tFilterValueTo")
        Me.tFilterValueTo.Name = "tFilterValueTo"
        '
        'bDelFilter
        '
        resources.ApplyResources(Me.bDelFilter, "bDelFilter")
        Me.bDelFilter.Name = "bDelFilter"
        Me.bDelFilter.UseVisualStyleBackColor = True
        '
        'tFilterValue
        '
        resources.ApplyResources(Me.tFilterValue, "tFilterValue")
        Me.tFilterValue.Name = "tFilterValue"
        '
        'bFilterRemove
        '
        resources.ApplyResources(Me.bFilterRemove, "bFilterRemove")
        Me.bFilterRemove.Name = "bFilterRemove"
        Me.bFilterRemove.UseVisualStyleBackColor = True
        '
        'bFilterAdd
        '
        resources.ApplyResources(Me.bFilterAdd, "bFilterAdd")
        Me.bFilterAdd.Name = "bFilterAdd"
        Me.bFilterAdd.UseVisualStyleBackColor = True
        '
        'tFilter
        '
        Me.tFilter.FormattingEnabled = True
        resources.ApplyResources(Me.tFilter, "tFilter")
        Me.tFilter.Name = "tFilter"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'lFrom
        '
        resources.ApplyResources(Me.lFrom, "lFrom")
        Me.lFrom.Name = "lFrom"
        '
        'tFilterField
        '
        Me.tFilterField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tFilterField.FormattingEnabled = True
        resources.ApplyResources(Me.tFilterField, "tFilterField")
        Me.tFilterField.Name = "tFilterField"
        Me.tFilterField.Sorted = True
        '
        'cUseIndexFilter
        '
        resources.ApplyResources(Me.cUseIndexFilter, "cUseIndexFilter")
        Me.cUseIndexFilter.Name = "cUseIndexFilter"
        Me.cUseIndexFilter.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.G3)
        Me.TabPage1.Controls.Add(Me.G2)
        Me.TabPage1.Controls.Add(Me.G1)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.DW4)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'G3
        '
        Me.G3.Controls.Add(Me.cbxClip)
        Me.G3.Controls.Add(Me.Label19)
        Me.G3.Controls.Add(Me.ContextRight)
        Me.G3.Controls.Add(Me.Label18)
        Me.G3.Controls.Add(Me.ContextLeft)
        Me.G3.Controls.Add(Me.rbSearch4)
        Me.G3.Controls.Add(Me.cForceResult)
        Me.G3.Controls.Add(Me.cWildCards)
        Me.G3.Controls.Add(Me.rbSearch2)
        Me.G3.Controls.Add(Me.rbSearch3)
        Me.G3.Controls.Add(Me.rbSearch1)
        resources.ApplyResources(Me.G3, "G3")
        Me.G3.Name = "G3"
        Me.G3.TabStop = False
        '
        'cbxClip
        '
        resources.ApplyResources(Me.cbxClip, "cbxClip")
        Me.cbxClip.Name = "cbxClip"
        Me.cbxClip.UseVisualStyleBackColor = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'ContextRight
        '
        resources.ApplyResources(Me.ContextRight, "ContextRight")
        Me.ContextRight.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ContextRight.Name = "ContextRight"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'ContextLeft
        '
        resources.ApplyResources(Me.ContextLeft, "ContextLeft")
        Me.ContextLeft.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ContextLeft.Name = "ContextLeft"
        '
        'rbSearch4
        '
        resources.ApplyResources(Me.rbSearch4, "rbSearch4")
        Me.rbSearch4.Name = "rbSearch4"
        Me.rbSearch4.TabStop = True
        Me.rbSearch4.UseVisualStyleBackColor = True
        '
        'cForceResult
        '
        resources.ApplyResources(Me.cForceResult, "cForceResult")
        Me.cForceResult.Name = "cForceResult"
        Me.cForceResult.UseVisualStyleBackColor = True
        '
        'cWildCards
        '
        resources.ApplyResources(Me.cWildCards, "cWildCards")
        Me.cWildCards.Name = "cWildCards"
        Me.cWildCards.UseVisualStyleBackColor = True
        '
        'rbSearch2
        '
        resources.ApplyResources(Me.rbSearch2, "rbSearch2")
        Me.rbSearch2.Name = "rbSearch2"
        Me.rbSearch2.TabStop = True
        Me.rbSearch2.UseVisualStyleBackColor = True
        '
        'rbSearch3
        '
        resources.ApplyResources(Me.rbSearch3, "rbSearch3")
        Me.rbSearch3.Name = "rbSearch3"
        Me.rbSearch3.TabStop = True
        Me.rbSearch3.UseVisualStyleBackColor = True
        '
        'rbSearch1
        '
        resources.ApplyResources(Me.rbSearch1, "rbSearch1")
        Me.rbSearch1.Name = "rbSearch1"
        Me.rbSearch1.TabStop = True
        Me.rbSearch1.UseVisualStyleBackColor = True
        '
        'G2
        '
        Me.G2.Controls.Add(Me.Label3)
        Me.G2.Controls.Add(Me.tKeyCombi)
        resources.ApplyResources(Me.G2, "G2")
        Me.G2.Name = "G2"
        Me.G2.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'tKeyCombi
        '
        Me.tKeyCombi.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tKeyCombi, "tKeyCombi")
        Me.tKeyCombi.Name = "tKeyCombi"
        Me.tKeyCombi.ReadOnly = True
        '
        'G1
        '
        Me.G1.Controls.Add(Me.lbWF)
        Me.G1.Controls.Add(Me.cFields)
        resources.ApplyResources(Me.G1, "G1")
        Me.G1.Name = "G1"
        Me.G1.TabStop = False
        '
        'lbWF
        '
        resources.ApplyResources(Me.lbWF, "lbWF")
        Me.lbWF.Name = "lbWF"
        '
        'cFields
        '
        Me.cFields.CheckOnClick = True
        Me.cFields.FormattingEnabled = True
        resources.ApplyResources(Me.cFields, "cFields")
        Me.cFields.Name = "cFields"
        Me.cFields.Sorted = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'DW4
        '
        Me.DW4.Controls.Add(Me.rbJobArchive)
        Me.DW4.Controls.Add(Me.rbGoogle)
        Me.DW4.Controls.Add(Me.rbClip)
        Me.DW4.Controls.Add(Me.Button6)
        Me.DW4.Controls.Add(Me.tWebClientFile)
        Me.DW4.Controls.Add(Me.rbWebClient)
        resources.ApplyResources(Me.DW4, "DW4")
        Me.DW4.Name = "DW4"
        Me.DW4.TabStop = False
        '
        'rbJobArchive
        '
        Me.rbJobArchive.Checked = True
        resources.ApplyResources(Me.rbJobArchive, "rbJobArchive")
        Me.rbJobArchive.Name = "rbJobArchive"
        Me.rbJobArchive.TabStop = True
        Me.rbJobArchive.UseVisualStyleBackColor = True
        '
        'rbGoogle
        '
        resources.ApplyResources(Me.rbGoogle, "rbGoogle")
        Me.rbGoogle.Name = "rbGoogle"
        Me.rbGoogle.UseVisualStyleBackColor = True
        '
        'rbClip
        '
        resources.ApplyResources(Me.rbClip, "rbClip")
        Me.rbClip.Name = "rbClip"
        Me.rbClip.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'tWebClientFile
        '
        Me.tWebClientFile.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tWebClientFile, "tWebClientFile")
        Me.tWebClientFile.Name = "tWebClientFile"
        Me.tWebClientFile.TabStop = False
        '
        'rbWebClient
        '
        resources.ApplyResources(Me.rbWebClient, "rbWebClient")
        Me.rbWebClient.Name = "rbWebClient"
        Me.rbWebClient.UseVisualStyleBackColor = True
        '
        'G4
        '
        Me.G4.Controls.Add(Me.cUseProcess)
        Me.G4.Controls.Add(Me.Label2)
        Me.G4.Controls.Add(Me.cProzess)
        resources.ApplyResources(Me.G4, "G4")
        Me.G4.Name = "G4"
        Me.G4.TabStop = False
        '
        'cUseProcess
        '
        resources.ApplyResources(Me.cUseProcess, "cUseProcess")
        Me.cUseProcess.Name = "cUseProcess"
        Me.cUseProcess.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cProzess
        '
        Me.cProzess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cProzess, "cProzess")
        Me.cProzess.FormattingEnabled = True
        Me.cProzess.Name = "cProzess"
        Me.cProzess.Sorted = True
        '
        'rbADF5
        '
        resources.ApplyResources(Me.rbADF5, "rbADF5")
        Me.rbADF5.Name = "rbADF5"
        Me.rbADF5.UseVisualStyleBackColor = True
        '
        'loadDW5Archiv
        '
        resources.ApplyResources(Me.loadDW5Archiv, "loadDW5Archiv")
        Me.loadDW5Archiv.Name = "loadDW5Archiv"
        Me.loadDW5Archiv.UseVisualStyleBackColor = True
        '
        'cDW5Archives
        '
        Me.cDW5Archives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cDW5Archives, "cDW5Archives")
        Me.cDW5Archives.FormattingEnabled = True
        Me.cDW5Archives.Name = "cDW5Archives"
        Me.cDW5Archives.TabStop = False
        '
        'rbADF4
        '
        resources.ApplyResources(Me.rbADF4, "rbADF4")
        Me.rbADF4.Name = "rbADF4"
        Me.rbADF4.UseVisualStyleBackColor = True
        '
        'openDW4Adf
        '
        resources.ApplyResources(Me.openDW4Adf, "openDW4Adf")
        Me.openDW4Adf.Name = "openDW4Adf"
        Me.openDW4Adf.UseVisualStyleBackColor = True
        '
        'tDW4Archiv
        '
        Me.tDW4Archiv.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tDW4Archiv, "tDW4Archiv")
        Me.tDW4Archiv.Name = "tDW4Archiv"
        Me.tDW4Archiv.TabStop = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.tpJobArchiv)
        resources.ApplyResources(Me.TabControl, "TabControl")
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        '
        'tpJobArchiv
        '
        Me.tpJobArchiv.BackColor = System.Drawing.SystemColors.Control
        Me.tpJobArchiv.Controls.Add(Me.pnlJobArchiv)
        resources.ApplyResources(Me.tpJobArchiv, "tpJobArchiv")
        Me.tpJobArchiv.Name = "tpJobArchiv"
        '
        'pnlJobArchiv
        '
        Me.pnlJobArchiv.Controls.Add(Me.Button9)
        Me.pnlJobArchiv.Controls.Add(Me.Button8)
        Me.pnlJobArchiv.Controls.Add(Me.jaResultID)
        Me.pnlJobArchiv.Controls.Add(Me.Label25)
        Me.pnlJobArchiv.Controls.Add(Me.jaUser)
        Me.pnlJobArchiv.Controls.Add(Me.Label24)
        Me.pnlJobArchiv.Controls.Add(Me.Button7)
        Me.pnlJobArchiv.Controls.Add(Me.Label23)
        Me.pnlJobArchiv.Controls.Add(Me.jaTest)
        Me.pnlJobArchiv.Controls.Add(Me.Label22)
        Me.pnlJobArchiv.Controls.Add(Me.Label21)
        Me.pnlJobArchiv.Controls.Add(Me.jaSignature)
        Me.pnlJobArchiv.Controls.Add(Me.Label20)
        Me.pnlJobArchiv.Controls.Add(Me.jaURL)
        resources.ApplyResources(Me.pnlJobArchiv, "pnlJobArchiv")
        Me.pnlJobArchiv.Name = "pnlJobArchiv"
        '
        'Button9
        '
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.TabStop = False
        Me.Button8.UseVisualStyleBackColor = True
        '
        'jaResultID
        '
        resources.ApplyResources(Me.jaResultID, "jaResultID")
        Me.jaResultID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.jaResultID.Name = "jaResultID"
        Me.jaResultID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'jaUser
        '
        resources.ApplyResources(Me.jaUser, "jaUser")
        Me.jaUser.Name = "jaUser"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'jaTest
        '
        resources.ApplyResources(Me.jaTest, "jaTest")
        Me.jaTest.Name = "jaTest"
        Me.jaTest.ReadOnly = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'jaSignature
        '
        resources.ApplyResources(Me.jaSignature, "jaSignature")
        Me.jaSignature.Name = "jaSignature"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'jaURL
        '
        resources.ApplyResources(Me.jaURL, "jaURL")
        Me.jaURL.Name = "jaURL"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.RichTextBox2, "RichTextBox2")
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTextBox2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'jaClipBoard
        '
        resources.ApplyResources(Me.jaClipBoard, "jaClipBoard")
        Me.jaClipBoard.Name = "jaClipBoard"
        Me.jaClipBoard.TabStop = False
        '
        'fConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.jaClipBoard)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cShiftKey)
        Me.Controls.Add(Me.G4)
        Me.Controls.Add(Me.tChecked)
        Me.Controls.Add(Me.tKeyCode)
        Me.Controls.Add(Me.rbADF5)
        Me.Controls.Add(Me.bRename)
        Me.Controls.Add(Me.loadDW5Archiv)
        Me.Controls.Add(Me.rbADF4)
        Me.Controls.Add(Me.cDW5Archives)
        Me.Controls.Add(Me.tSelJob)
        Me.Controls.Add(Me.cAltKey)
        Me.Controls.Add(Me.openDW4Adf)
        Me.Controls.Add(Me.tDW4Archiv)
        Me.Controls.Add(Me.delJob)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.cCtrlKey)
        Me.Controls.Add(Me.createJob)
        Me.Controls.Add(Me.cJobId)
        Me.Controls.Add(Me.bSave)
        Me.Controls.Add(Me.bApply)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "fConfig"
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.FilterHelp.ResumeLayout(False)
        Me.IndexFilterGroup.ResumeLayout(False)
        Me.IndexFilterGroup.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.G3.ResumeLayout(False)
        Me.G3.PerformLayout()
        CType(Me.ContextRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContextLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G2.ResumeLayout(False)
        Me.G2.PerformLayout()
        Me.G1.ResumeLayout(False)
        Me.G1.PerformLayout()
        Me.DW4.ResumeLayout(False)
        Me.DW4.PerformLayout()
        Me.G4.ResumeLayout(False)
        Me.G4.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.tpJobArchiv.ResumeLayout(False)
        Me.pnlJobArchiv.ResumeLayout(False)
        Me.pnlJobArchiv.PerformLayout()
        CType(Me.jaResultID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
