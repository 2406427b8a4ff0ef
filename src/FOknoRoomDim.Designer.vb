<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FOknoRoomDim
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FOknoRoomDim))
        Me.Menu_Verh = New System.Windows.Forms.MenuStrip()
        Me.MnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLangCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Combo_VersiaCAD = New System.Windows.Forms.ComboBox()
        Me.Combo_NomerAutoCAD = New System.Windows.Forms.ComboBox()
        Me.TXT_VersiaCAD = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Check_HeightText = New System.Windows.Forms.CheckBox()
        Me.Text_Separator = New System.Windows.Forms.TextBox()
        Me.Text_Height = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Combo_ZnakM = New System.Windows.Forms.ComboBox()
        Me.Check_NameMM = New System.Windows.Forms.CheckBox()
        Me.Check_M = New System.Windows.Forms.CheckBox()
        Me.Check_NameInch = New System.Windows.Forms.CheckBox()
        Me.Check_NameM = New System.Windows.Forms.CheckBox()
        Me.Combo_ZnakMM = New System.Windows.Forms.ComboBox()
        Me.Check_Inch = New System.Windows.Forms.CheckBox()
        Me.Check_MM = New System.Windows.Forms.CheckBox()
        Me.Check_Name = New System.Windows.Forms.CheckBox()
        Me.Button_Start = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Check_Multi = New System.Windows.Forms.CheckBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MSG0001 = New System.Windows.Forms.Label()
        Me.MSG0002 = New System.Windows.Forms.Label()
        Me.MSG0003 = New System.Windows.Forms.Label()
        Me.MSG0004 = New System.Windows.Forms.Label()
        Me.MSG0005 = New System.Windows.Forms.Label()
        Me.MSG0006 = New System.Windows.Forms.Label()
        Me.MSG0007 = New System.Windows.Forms.Label()
        Me.MSG0008 = New System.Windows.Forms.Label()
        Me.MSGprochitano = New System.Windows.Forms.Label()
        Me.Text_Name15 = New System.Windows.Forms.TextBox()
        Me.Option_Name15 = New System.Windows.Forms.RadioButton()
        Me.Text_Name14 = New System.Windows.Forms.TextBox()
        Me.Option_Name14 = New System.Windows.Forms.RadioButton()
        Me.Text_Name13 = New System.Windows.Forms.TextBox()
        Me.Option_Name13 = New System.Windows.Forms.RadioButton()
        Me.Text_Name12 = New System.Windows.Forms.TextBox()
        Me.Option_Name12 = New System.Windows.Forms.RadioButton()
        Me.Text_Name11 = New System.Windows.Forms.TextBox()
        Me.Option_Name11 = New System.Windows.Forms.RadioButton()
        Me.Text_Name10 = New System.Windows.Forms.TextBox()
        Me.Option_Name10 = New System.Windows.Forms.RadioButton()
        Me.Text_Name9 = New System.Windows.Forms.TextBox()
        Me.Option_Name9 = New System.Windows.Forms.RadioButton()
        Me.Text_Name8 = New System.Windows.Forms.TextBox()
        Me.Option_Name8 = New System.Windows.Forms.RadioButton()
        Me.Text_Name7 = New System.Windows.Forms.TextBox()
        Me.Option_Name7 = New System.Windows.Forms.RadioButton()
        Me.Text_Name6 = New System.Windows.Forms.TextBox()
        Me.Option_Name6 = New System.Windows.Forms.RadioButton()
        Me.Text_Name5 = New System.Windows.Forms.TextBox()
        Me.Option_Name5 = New System.Windows.Forms.RadioButton()
        Me.Text_Name4 = New System.Windows.Forms.TextBox()
        Me.Option_Name4 = New System.Windows.Forms.RadioButton()
        Me.Text_Name3 = New System.Windows.Forms.TextBox()
        Me.Option_Name3 = New System.Windows.Forms.RadioButton()
        Me.Text_Name2 = New System.Windows.Forms.TextBox()
        Me.Option_Name2 = New System.Windows.Forms.RadioButton()
        Me.Text_Name1 = New System.Windows.Forms.TextBox()
        Me.Option_Name1 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Menu_Verh.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu_Verh
        '
        resources.ApplyResources(Me.Menu_Verh, "Menu_Verh")
        Me.Menu_Verh.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAbout, Me.MnuLang, Me.MnuLangCombo})
        Me.Menu_Verh.Name = "Menu_Verh"
        Me.Menu_Verh.TabStop = True
        '
        'MnuAbout
        '
        Me.MnuAbout.Name = "MnuAbout"
        resources.ApplyResources(Me.MnuAbout, "MnuAbout")
        '
        'MnuLang
        '
        Me.MnuLang.Name = "MnuLang"
        resources.ApplyResources(Me.MnuLang, "MnuLang")
        '
        'MnuLangCombo
        '
        Me.MnuLangCombo.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("MnuLangCombo.AutoCompleteCustomSource"), resources.GetString("MnuLangCombo.AutoCompleteCustomSource1"), resources.GetString("MnuLangCombo.AutoCompleteCustomSource2"), resources.GetString("MnuLangCombo.AutoCompleteCustomSource3")})
        Me.MnuLangCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.MnuLangCombo, "MnuLangCombo")
        Me.MnuLangCombo.Items.AddRange(New Object() {resources.GetString("MnuLangCombo.Items"), resources.GetString("MnuLangCombo.Items1"), resources.GetString("MnuLangCombo.Items2"), resources.GetString("MnuLangCombo.Items3"), resources.GetString("MnuLangCombo.Items4"), resources.GetString("MnuLangCombo.Items5"), resources.GetString("MnuLangCombo.Items6"), resources.GetString("MnuLangCombo.Items7"), resources.GetString("MnuLangCombo.Items8"), resources.GetString("MnuLangCombo.Items9"), resources.GetString("MnuLangCombo.Items10"), resources.GetString("MnuLangCombo.Items11"), resources.GetString("MnuLangCombo.Items12")})
        Me.MnuLangCombo.Name = "MnuLangCombo"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Combo_VersiaCAD)
        Me.Panel5.Controls.Add(Me.Combo_NomerAutoCAD)
        Me.Panel5.Controls.Add(Me.TXT_VersiaCAD)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Combo_VersiaCAD
        '
        Me.Combo_VersiaCAD.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_VersiaCAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo_VersiaCAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_VersiaCAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_VersiaCAD.Items.AddRange(New Object() {resources.GetString("Combo_VersiaCAD.Items"), resources.GetString("Combo_VersiaCAD.Items1"), resources.GetString("Combo_VersiaCAD.Items2"), resources.GetString("Combo_VersiaCAD.Items3"), resources.GetString("Combo_VersiaCAD.Items4"), resources.GetString("Combo_VersiaCAD.Items5"), resources.GetString("Combo_VersiaCAD.Items6")})
        resources.ApplyResources(Me.Combo_VersiaCAD, "Combo_VersiaCAD")
        Me.Combo_VersiaCAD.Name = "Combo_VersiaCAD"
        '
        'Combo_NomerAutoCAD
        '
        Me.Combo_NomerAutoCAD.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_NomerAutoCAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo_NomerAutoCAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Combo_NomerAutoCAD, "Combo_NomerAutoCAD")
        Me.Combo_NomerAutoCAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_NomerAutoCAD.Items.AddRange(New Object() {resources.GetString("Combo_NomerAutoCAD.Items"), resources.GetString("Combo_NomerAutoCAD.Items1"), resources.GetString("Combo_NomerAutoCAD.Items2"), resources.GetString("Combo_NomerAutoCAD.Items3"), resources.GetString("Combo_NomerAutoCAD.Items4"), resources.GetString("Combo_NomerAutoCAD.Items5"), resources.GetString("Combo_NomerAutoCAD.Items6"), resources.GetString("Combo_NomerAutoCAD.Items7"), resources.GetString("Combo_NomerAutoCAD.Items8"), resources.GetString("Combo_NomerAutoCAD.Items9"), resources.GetString("Combo_NomerAutoCAD.Items10"), resources.GetString("Combo_NomerAutoCAD.Items11"), resources.GetString("Combo_NomerAutoCAD.Items12"), resources.GetString("Combo_NomerAutoCAD.Items13"), resources.GetString("Combo_NomerAutoCAD.Items14"), resources.GetString("Combo_NomerAutoCAD.Items15"), resources.GetString("Combo_NomerAutoCAD.Items16"), resources.GetString("Combo_NomerAutoCAD.Items17"), resources.GetString("Combo_NomerAutoCAD.Items18"), resources.GetString("Combo_NomerAutoCAD.Items19"), resources.GetString("Combo_NomerAutoCAD.Items20"), resources.GetString("Combo_NomerAutoCAD.Items21"), resources.GetString("Combo_NomerAutoCAD.Items22")})
        Me.Combo_NomerAutoCAD.Name = "Combo_NomerAutoCAD"
        '
        'TXT_VersiaCAD
        '
        resources.ApplyResources(Me.TXT_VersiaCAD, "TXT_VersiaCAD")
        Me.TXT_VersiaCAD.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_VersiaCAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_VersiaCAD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_VersiaCAD.Name = "TXT_VersiaCAD"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Start, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 0, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Check_HeightText)
        Me.GroupBox3.Controls.Add(Me.Text_Separator)
        Me.GroupBox3.Controls.Add(Me.Text_Height)
        Me.GroupBox3.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Check_HeightText
        '
        resources.ApplyResources(Me.Check_HeightText, "Check_HeightText")
        Me.Check_HeightText.Name = "Check_HeightText"
        Me.Check_HeightText.UseVisualStyleBackColor = True
        '
        'Text_Separator
        '
        resources.ApplyResources(Me.Text_Separator, "Text_Separator")
        Me.Text_Separator.Name = "Text_Separator"
        '
        'Text_Height
        '
        resources.ApplyResources(Me.Text_Height, "Text_Height")
        Me.Text_Height.Name = "Text_Height"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Combo_ZnakM)
        Me.GroupBox2.Controls.Add(Me.Check_NameMM)
        Me.GroupBox2.Controls.Add(Me.Check_M)
        Me.GroupBox2.Controls.Add(Me.Check_NameInch)
        Me.GroupBox2.Controls.Add(Me.Check_NameM)
        Me.GroupBox2.Controls.Add(Me.Combo_ZnakMM)
        Me.GroupBox2.Controls.Add(Me.Check_Inch)
        Me.GroupBox2.Controls.Add(Me.Check_MM)
        Me.GroupBox2.Controls.Add(Me.Check_Name)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Combo_ZnakM
        '
        Me.Combo_ZnakM.FormattingEnabled = True
        Me.Combo_ZnakM.Items.AddRange(New Object() {resources.GetString("Combo_ZnakM.Items"), resources.GetString("Combo_ZnakM.Items1"), resources.GetString("Combo_ZnakM.Items2"), resources.GetString("Combo_ZnakM.Items3"), resources.GetString("Combo_ZnakM.Items4"), resources.GetString("Combo_ZnakM.Items5"), resources.GetString("Combo_ZnakM.Items6"), resources.GetString("Combo_ZnakM.Items7"), resources.GetString("Combo_ZnakM.Items8"), resources.GetString("Combo_ZnakM.Items9"), resources.GetString("Combo_ZnakM.Items10")})
        resources.ApplyResources(Me.Combo_ZnakM, "Combo_ZnakM")
        Me.Combo_ZnakM.Name = "Combo_ZnakM"
        '
        'Check_NameMM
        '
        resources.ApplyResources(Me.Check_NameMM, "Check_NameMM")
        Me.Check_NameMM.Checked = True
        Me.Check_NameMM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_NameMM.Name = "Check_NameMM"
        Me.Check_NameMM.UseVisualStyleBackColor = True
        '
        'Check_M
        '
        resources.ApplyResources(Me.Check_M, "Check_M")
        Me.Check_M.Checked = True
        Me.Check_M.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_M.Name = "Check_M"
        Me.Check_M.UseVisualStyleBackColor = True
        '
        'Check_NameInch
        '
        resources.ApplyResources(Me.Check_NameInch, "Check_NameInch")
        Me.Check_NameInch.Checked = True
        Me.Check_NameInch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_NameInch.Name = "Check_NameInch"
        Me.Check_NameInch.UseVisualStyleBackColor = True
        '
        'Check_NameM
        '
        resources.ApplyResources(Me.Check_NameM, "Check_NameM")
        Me.Check_NameM.Checked = True
        Me.Check_NameM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_NameM.Name = "Check_NameM"
        Me.Check_NameM.UseVisualStyleBackColor = True
        '
        'Combo_ZnakMM
        '
        Me.Combo_ZnakMM.FormattingEnabled = True
        Me.Combo_ZnakMM.Items.AddRange(New Object() {resources.GetString("Combo_ZnakMM.Items"), resources.GetString("Combo_ZnakMM.Items1"), resources.GetString("Combo_ZnakMM.Items2"), resources.GetString("Combo_ZnakMM.Items3"), resources.GetString("Combo_ZnakMM.Items4"), resources.GetString("Combo_ZnakMM.Items5"), resources.GetString("Combo_ZnakMM.Items6"), resources.GetString("Combo_ZnakMM.Items7"), resources.GetString("Combo_ZnakMM.Items8"), resources.GetString("Combo_ZnakMM.Items9"), resources.GetString("Combo_ZnakMM.Items10")})
        resources.ApplyResources(Me.Combo_ZnakMM, "Combo_ZnakMM")
        Me.Combo_ZnakMM.Name = "Combo_ZnakMM"
        '
        'Check_Inch
        '
        resources.ApplyResources(Me.Check_Inch, "Check_Inch")
        Me.Check_Inch.Checked = True
        Me.Check_Inch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Inch.Name = "Check_Inch"
        Me.Check_Inch.UseVisualStyleBackColor = True
        '
        'Check_MM
        '
        resources.ApplyResources(Me.Check_MM, "Check_MM")
        Me.Check_MM.Checked = True
        Me.Check_MM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_MM.Name = "Check_MM"
        Me.Check_MM.UseVisualStyleBackColor = True
        '
        'Check_Name
        '
        resources.ApplyResources(Me.Check_Name, "Check_Name")
        Me.Check_Name.Checked = True
        Me.Check_Name.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Name.Name = "Check_Name"
        Me.Check_Name.UseVisualStyleBackColor = True
        '
        'Button_Start
        '
        resources.ApplyResources(Me.Button_Start, "Button_Start")
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Check_Multi)
        Me.GroupBox4.Controls.Add(Me.Button_Save)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Check_Multi
        '
        resources.ApplyResources(Me.Check_Multi, "Check_Multi")
        Me.Check_Multi.Checked = True
        Me.Check_Multi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Multi.Name = "Check_Multi"
        Me.Check_Multi.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        resources.ApplyResources(Me.Button_Save, "Button_Save")
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.Text_Name15)
        Me.GroupBox1.Controls.Add(Me.Option_Name15)
        Me.GroupBox1.Controls.Add(Me.Text_Name14)
        Me.GroupBox1.Controls.Add(Me.Option_Name14)
        Me.GroupBox1.Controls.Add(Me.Text_Name13)
        Me.GroupBox1.Controls.Add(Me.Option_Name13)
        Me.GroupBox1.Controls.Add(Me.Text_Name12)
        Me.GroupBox1.Controls.Add(Me.Option_Name12)
        Me.GroupBox1.Controls.Add(Me.Text_Name11)
        Me.GroupBox1.Controls.Add(Me.Option_Name11)
        Me.GroupBox1.Controls.Add(Me.Text_Name10)
        Me.GroupBox1.Controls.Add(Me.Option_Name10)
        Me.GroupBox1.Controls.Add(Me.Text_Name9)
        Me.GroupBox1.Controls.Add(Me.Option_Name9)
        Me.GroupBox1.Controls.Add(Me.Text_Name8)
        Me.GroupBox1.Controls.Add(Me.Option_Name8)
        Me.GroupBox1.Controls.Add(Me.Text_Name7)
        Me.GroupBox1.Controls.Add(Me.Option_Name7)
        Me.GroupBox1.Controls.Add(Me.Text_Name6)
        Me.GroupBox1.Controls.Add(Me.Option_Name6)
        Me.GroupBox1.Controls.Add(Me.Text_Name5)
        Me.GroupBox1.Controls.Add(Me.Option_Name5)
        Me.GroupBox1.Controls.Add(Me.Text_Name4)
        Me.GroupBox1.Controls.Add(Me.Option_Name4)
        Me.GroupBox1.Controls.Add(Me.Text_Name3)
        Me.GroupBox1.Controls.Add(Me.Option_Name3)
        Me.GroupBox1.Controls.Add(Me.Text_Name2)
        Me.GroupBox1.Controls.Add(Me.Option_Name2)
        Me.GroupBox1.Controls.Add(Me.Text_Name1)
        Me.GroupBox1.Controls.Add(Me.Option_Name1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0001)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0002)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0003)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0004)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0005)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0006)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0007)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSG0008)
        Me.FlowLayoutPanel1.Controls.Add(Me.MSGprochitano)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'MSG0001
        '
        resources.ApplyResources(Me.MSG0001, "MSG0001")
        Me.MSG0001.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0001.Name = "MSG0001"
        '
        'MSG0002
        '
        resources.ApplyResources(Me.MSG0002, "MSG0002")
        Me.MSG0002.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0002.Name = "MSG0002"
        '
        'MSG0003
        '
        resources.ApplyResources(Me.MSG0003, "MSG0003")
        Me.MSG0003.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0003.Name = "MSG0003"
        '
        'MSG0004
        '
        resources.ApplyResources(Me.MSG0004, "MSG0004")
        Me.MSG0004.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0004.Name = "MSG0004"
        '
        'MSG0005
        '
        resources.ApplyResources(Me.MSG0005, "MSG0005")
        Me.MSG0005.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0005.Name = "MSG0005"
        '
        'MSG0006
        '
        resources.ApplyResources(Me.MSG0006, "MSG0006")
        Me.MSG0006.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0006.Name = "MSG0006"
        '
        'MSG0007
        '
        resources.ApplyResources(Me.MSG0007, "MSG0007")
        Me.MSG0007.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0007.Name = "MSG0007"
        '
        'MSG0008
        '
        resources.ApplyResources(Me.MSG0008, "MSG0008")
        Me.MSG0008.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSG0008.Name = "MSG0008"
        '
        'MSGprochitano
        '
        resources.ApplyResources(Me.MSGprochitano, "MSGprochitano")
        Me.MSGprochitano.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGprochitano.Name = "MSGprochitano"
        '
        'Text_Name15
        '
        resources.ApplyResources(Me.Text_Name15, "Text_Name15")
        Me.Text_Name15.Name = "Text_Name15"
        '
        'Option_Name15
        '
        resources.ApplyResources(Me.Option_Name15, "Option_Name15")
        Me.Option_Name15.Name = "Option_Name15"
        Me.Option_Name15.UseVisualStyleBackColor = True
        '
        'Text_Name14
        '
        resources.ApplyResources(Me.Text_Name14, "Text_Name14")
        Me.Text_Name14.Name = "Text_Name14"
        '
        'Option_Name14
        '
        resources.ApplyResources(Me.Option_Name14, "Option_Name14")
        Me.Option_Name14.Name = "Option_Name14"
        Me.Option_Name14.UseVisualStyleBackColor = True
        '
        'Text_Name13
        '
        resources.ApplyResources(Me.Text_Name13, "Text_Name13")
        Me.Text_Name13.Name = "Text_Name13"
        '
        'Option_Name13
        '
        resources.ApplyResources(Me.Option_Name13, "Option_Name13")
        Me.Option_Name13.Name = "Option_Name13"
        Me.Option_Name13.UseVisualStyleBackColor = True
        '
        'Text_Name12
        '
        resources.ApplyResources(Me.Text_Name12, "Text_Name12")
        Me.Text_Name12.Name = "Text_Name12"
        '
        'Option_Name12
        '
        resources.ApplyResources(Me.Option_Name12, "Option_Name12")
        Me.Option_Name12.Name = "Option_Name12"
        Me.Option_Name12.UseVisualStyleBackColor = True
        '
        'Text_Name11
        '
        resources.ApplyResources(Me.Text_Name11, "Text_Name11")
        Me.Text_Name11.Name = "Text_Name11"
        '
        'Option_Name11
        '
        resources.ApplyResources(Me.Option_Name11, "Option_Name11")
        Me.Option_Name11.Name = "Option_Name11"
        Me.Option_Name11.UseVisualStyleBackColor = True
        '
        'Text_Name10
        '
        resources.ApplyResources(Me.Text_Name10, "Text_Name10")
        Me.Text_Name10.Name = "Text_Name10"
        '
        'Option_Name10
        '
        resources.ApplyResources(Me.Option_Name10, "Option_Name10")
        Me.Option_Name10.Name = "Option_Name10"
        Me.Option_Name10.UseVisualStyleBackColor = True
        '
        'Text_Name9
        '
        resources.ApplyResources(Me.Text_Name9, "Text_Name9")
        Me.Text_Name9.Name = "Text_Name9"
        '
        'Option_Name9
        '
        resources.ApplyResources(Me.Option_Name9, "Option_Name9")
        Me.Option_Name9.Name = "Option_Name9"
        Me.Option_Name9.UseVisualStyleBackColor = True
        '
        'Text_Name8
        '
        resources.ApplyResources(Me.Text_Name8, "Text_Name8")
        Me.Text_Name8.Name = "Text_Name8"
        '
        'Option_Name8
        '
        resources.ApplyResources(Me.Option_Name8, "Option_Name8")
        Me.Option_Name8.Name = "Option_Name8"
        Me.Option_Name8.UseVisualStyleBackColor = True
        '
        'Text_Name7
        '
        resources.ApplyResources(Me.Text_Name7, "Text_Name7")
        Me.Text_Name7.Name = "Text_Name7"
        '
        'Option_Name7
        '
        resources.ApplyResources(Me.Option_Name7, "Option_Name7")
        Me.Option_Name7.Name = "Option_Name7"
        Me.Option_Name7.UseVisualStyleBackColor = True
        '
        'Text_Name6
        '
        resources.ApplyResources(Me.Text_Name6, "Text_Name6")
        Me.Text_Name6.Name = "Text_Name6"
        '
        'Option_Name6
        '
        resources.ApplyResources(Me.Option_Name6, "Option_Name6")
        Me.Option_Name6.Name = "Option_Name6"
        Me.Option_Name6.UseVisualStyleBackColor = True
        '
        'Text_Name5
        '
        resources.ApplyResources(Me.Text_Name5, "Text_Name5")
        Me.Text_Name5.Name = "Text_Name5"
        '
        'Option_Name5
        '
        resources.ApplyResources(Me.Option_Name5, "Option_Name5")
        Me.Option_Name5.Name = "Option_Name5"
        Me.Option_Name5.UseVisualStyleBackColor = True
        '
        'Text_Name4
        '
        resources.ApplyResources(Me.Text_Name4, "Text_Name4")
        Me.Text_Name4.Name = "Text_Name4"
        '
        'Option_Name4
        '
        resources.ApplyResources(Me.Option_Name4, "Option_Name4")
        Me.Option_Name4.Name = "Option_Name4"
        Me.Option_Name4.UseVisualStyleBackColor = True
        '
        'Text_Name3
        '
        resources.ApplyResources(Me.Text_Name3, "Text_Name3")
        Me.Text_Name3.Name = "Text_Name3"
        '
        'Option_Name3
        '
        resources.ApplyResources(Me.Option_Name3, "Option_Name3")
        Me.Option_Name3.Name = "Option_Name3"
        Me.Option_Name3.UseVisualStyleBackColor = True
        '
        'Text_Name2
        '
        resources.ApplyResources(Me.Text_Name2, "Text_Name2")
        Me.Text_Name2.Name = "Text_Name2"
        '
        'Option_Name2
        '
        resources.ApplyResources(Me.Option_Name2, "Option_Name2")
        Me.Option_Name2.Name = "Option_Name2"
        Me.Option_Name2.UseVisualStyleBackColor = True
        '
        'Text_Name1
        '
        resources.ApplyResources(Me.Text_Name1, "Text_Name1")
        Me.Text_Name1.Name = "Text_Name1"
        '
        'Option_Name1
        '
        resources.ApplyResources(Me.Option_Name1, "Option_Name1")
        Me.Option_Name1.Checked = True
        Me.Option_Name1.Name = "Option_Name1"
        Me.Option_Name1.TabStop = True
        Me.Option_Name1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'FOknoRoomDim
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Menu_Verh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FOknoRoomDim"
        Me.Menu_Verh.ResumeLayout(False)
        Me.Menu_Verh.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Menu_Verh As System.Windows.Forms.MenuStrip
    Public WithEvents MnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuLangCombo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents Combo_VersiaCAD As System.Windows.Forms.ComboBox
    Public WithEvents Combo_NomerAutoCAD As System.Windows.Forms.ComboBox
    Public WithEvents TXT_VersiaCAD As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Text_Separator As TextBox
    Friend WithEvents Text_Height As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Check_Inch As CheckBox
    Friend WithEvents Check_MM As CheckBox
    Friend WithEvents Check_Name As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Text_Name7 As TextBox
    Friend WithEvents Option_Name7 As RadioButton
    Friend WithEvents Text_Name6 As TextBox
    Friend WithEvents Option_Name6 As RadioButton
    Friend WithEvents Text_Name5 As TextBox
    Friend WithEvents Option_Name5 As RadioButton
    Friend WithEvents Text_Name4 As TextBox
    Friend WithEvents Option_Name4 As RadioButton
    Friend WithEvents Text_Name3 As TextBox
    Friend WithEvents Option_Name3 As RadioButton
    Friend WithEvents Text_Name2 As TextBox
    Friend WithEvents Option_Name2 As RadioButton
    Friend WithEvents Text_Name1 As TextBox
    Friend WithEvents Option_Name1 As RadioButton
    Friend WithEvents Button_Start As Button
    Friend WithEvents Button_Save As Button
    Friend WithEvents Check_Multi As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Text_Name15 As TextBox
    Friend WithEvents Option_Name15 As RadioButton
    Friend WithEvents Text_Name14 As TextBox
    Friend WithEvents Option_Name14 As RadioButton
    Friend WithEvents Text_Name13 As TextBox
    Friend WithEvents Option_Name13 As RadioButton
    Friend WithEvents Text_Name12 As TextBox
    Friend WithEvents Option_Name12 As RadioButton
    Friend WithEvents Text_Name11 As TextBox
    Friend WithEvents Option_Name11 As RadioButton
    Friend WithEvents Text_Name10 As TextBox
    Friend WithEvents Option_Name10 As RadioButton
    Friend WithEvents Text_Name9 As TextBox
    Friend WithEvents Option_Name9 As RadioButton
    Friend WithEvents Text_Name8 As TextBox
    Friend WithEvents Option_Name8 As RadioButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Check_HeightText As CheckBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents MSG0001 As Label
    Friend WithEvents MSG0002 As Label
    Friend WithEvents MSG0003 As Label
    Friend WithEvents MSG0004 As Label
    Friend WithEvents MSG0005 As Label
    Friend WithEvents MSG0006 As Label
    Friend WithEvents MSG0007 As Label
    Friend WithEvents MSG0008 As Label
    Friend WithEvents MSGprochitano As Label
    Friend WithEvents Combo_ZnakMM As ComboBox
    Friend WithEvents Check_NameInch As CheckBox
    Friend WithEvents Check_NameM As CheckBox
    Friend WithEvents Check_NameMM As CheckBox
    Friend WithEvents Check_M As CheckBox
    Friend WithEvents Combo_ZnakM As ComboBox
End Class
