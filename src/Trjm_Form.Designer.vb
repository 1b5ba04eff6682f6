Partial Class Trjm_Form
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trjm_Form))
        Me.Eng_Seg = New System.Windows.Forms.TextBox()
        Me.Arb_Seg = New System.Windows.Forms.TextBox()
        Me.First_Seg = New System.Windows.Forms.Button()
        Me.Last_Seg = New System.Windows.Forms.Button()
        Me.Previos_Seg = New System.Windows.Forms.Button()
        Me.Next_Seg = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseSourceTMToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportTMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromATMXFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromAnAlignedDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlossariesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGlossaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseGlossaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeGlossaryDirectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TranslateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TranslateANewWordDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlignPreviousTranslationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TranslateAnMSPowerPointFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SegmentationTMRulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutHandyTranslatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Right_Seg_Box_Label = New System.Windows.Forms.Label()
        Me.Left_Seg_Box_Label = New System.Windows.Forms.Label()
        Me.Chng_Dir_Btn = New System.Windows.Forms.Button()
        Me.Search_Btn = New System.Windows.Forms.Button()
        Me.Search_Text_Box = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Seg_Number = New System.Windows.Forms.Label()
        Me.Last_Seg_Number = New System.Windows.Forms.Label()
        Me.TM_Name = New System.Windows.Forms.Label()
        Me.Reverse_Btn = New System.Windows.Forms.Button()
        Me.Delete_Btn = New System.Windows.Forms.Button()
        Me.File_Open_ProgBar = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Glossary_Name = New System.Windows.Forms.Label()
        Me.Arb_Seg_Text_Dir_Right_Btn = New System.Windows.Forms.Button()
        Me.Eng_Seg_Text_Dir_Right_Btn = New System.Windows.Forms.Button()
        Me.Arb_Seg_Text_Dir_Left_Btn = New System.Windows.Forms.Button()
        Me.Eng_Seg_Text_Dir_Left_Btn = New System.Windows.Forms.Button()
        Me.Btn_Description = New System.Windows.Forms.Label()
        Me.Add_New_TU_Btn = New System.Windows.Forms.Button()
        Me.Google_translate_btn = New System.Windows.Forms.Button()
        Me.Languages_btn = New System.Windows.Forms.Button()
        Me.Bing_Translator_Btn = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Eng_Seg
        '
        Me.Eng_Seg.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eng_Seg.Location = New System.Drawing.Point(12, 111)
        Me.Eng_Seg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Eng_Seg.Multiline = True
        Me.Eng_Seg.Name = "Eng_Seg"
        Me.Eng_Seg.Size = New System.Drawing.Size(360, 175)
        Me.Eng_Seg.TabIndex = 0
        '
        'Arb_Seg
        '
        Me.Arb_Seg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arb_Seg.Location = New System.Drawing.Point(419, 111)
        Me.Arb_Seg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Arb_Seg.Multiline = True
        Me.Arb_Seg.Name = "Arb_Seg"
        Me.Arb_Seg.Size = New System.Drawing.Size(360, 175)
        Me.Arb_Seg.TabIndex = 1
        '
        'First_Seg
        '
        Me.First_Seg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.First_Seg.Location = New System.Drawing.Point(9, 336)
        Me.First_Seg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.First_Seg.Name = "First_Seg"
        Me.First_Seg.Size = New System.Drawing.Size(70, 25)
        Me.First_Seg.TabIndex = 3
        Me.First_Seg.Text = "First"
        Me.First_Seg.UseVisualStyleBackColor = True
        '
        'Last_Seg
        '
        Me.Last_Seg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Last_Seg.Location = New System.Drawing.Point(9, 363)
        Me.Last_Seg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Last_Seg.Name = "Last_Seg"
        Me.Last_Seg.Size = New System.Drawing.Size(70, 25)
        Me.Last_Seg.TabIndex = 4
        Me.Last_Seg.Text = "Last"
        Me.Last_Seg.UseVisualStyleBackColor = True
        '
        'Previos_Seg
        '
        Me.Previos_Seg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Previos_Seg.Location = New System.Drawing.Point(82, 363)
        Me.Previos_Seg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Previos_Seg.Name = "Previos_Seg"
        Me.Previos_Seg.Size = New System.Drawing.Size(67, 25)
        Me.Previos_Seg.TabIndex = 5
        Me.Previos_Seg.Text = "Prev"
        Me.Previos_Seg.UseVisualStyleBackColor = True
        '
        'Next_Seg
        '
        Me.Next_Seg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Next_Seg.Location = New System.Drawing.Point(82, 335)
        Me.Next_Seg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Next_Seg.Name = "Next_Seg"
        Me.Next_Seg.Size = New System.Drawing.Size(67, 25)
        Me.Next_Seg.TabIndex = 6
        Me.Next_Seg.Text = "Next"
        Me.Next_Seg.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.GlossariesToolStripMenuItem, Me.TranslateToolStripMenuItem1, Me.SettingsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(796, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTMToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseSourceTMToolStripMenuItem1, Me.ImportTMToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.FileToolStripMenuItem.Text = "TM"
        '
        'NewTMToolStripMenuItem
        '
        Me.NewTMToolStripMenuItem.Name = "NewTMToolStripMenuItem"
        Me.NewTMToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.NewTMToolStripMenuItem.Text = "New TM"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.OpenToolStripMenuItem.Text = "Open TM"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem1.Text = "Save TM"
        '
        'CloseSourceTMToolStripMenuItem1
        '
        Me.CloseSourceTMToolStripMenuItem1.Name = "CloseSourceTMToolStripMenuItem1"
        Me.CloseSourceTMToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.CloseSourceTMToolStripMenuItem1.Text = "Close TM"
        '
        'ImportTMToolStripMenuItem
        '
        Me.ImportTMToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromATMXFileToolStripMenuItem, Me.FromAnAlignedDocumentToolStripMenuItem})
        Me.ImportTMToolStripMenuItem.Name = "ImportTMToolStripMenuItem"
        Me.ImportTMToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ImportTMToolStripMenuItem.Text = "Import TUs"
        '
        'FromATMXFileToolStripMenuItem
        '
        Me.FromATMXFileToolStripMenuItem.Name = "FromATMXFileToolStripMenuItem"
        Me.FromATMXFileToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.FromATMXFileToolStripMenuItem.Text = "From a TMX file"
        '
        'FromAnAlignedDocumentToolStripMenuItem
        '
        Me.FromAnAlignedDocumentToolStripMenuItem.Name = "FromAnAlignedDocumentToolStripMenuItem"
        Me.FromAnAlignedDocumentToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.FromAnAlignedDocumentToolStripMenuItem.Text = "From an aligned document"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'GlossariesToolStripMenuItem
        '
        Me.GlossariesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenGlossaryToolStripMenuItem, Me.CloseGlossaryToolStripMenuItem, Me.ChangeGlossaryDirectionToolStripMenuItem})
        Me.GlossariesToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GlossariesToolStripMenuItem.Name = "GlossariesToolStripMenuItem"
        Me.GlossariesToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.GlossariesToolStripMenuItem.Text = "Glossary"
        '
        'OpenGlossaryToolStripMenuItem
        '
        Me.OpenGlossaryToolStripMenuItem.Name = "OpenGlossaryToolStripMenuItem"
        Me.OpenGlossaryToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.OpenGlossaryToolStripMenuItem.Text = "Open Glossary"
        '
        'CloseGlossaryToolStripMenuItem
        '
        Me.CloseGlossaryToolStripMenuItem.Name = "CloseGlossaryToolStripMenuItem"
        Me.CloseGlossaryToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CloseGlossaryToolStripMenuItem.Text = "Close Glossary"
        '
        'ChangeGlossaryDirectionToolStripMenuItem
        '
        Me.ChangeGlossaryDirectionToolStripMenuItem.Name = "ChangeGlossaryDirectionToolStripMenuItem"
        Me.ChangeGlossaryDirectionToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ChangeGlossaryDirectionToolStripMenuItem.Text = "Change Glossary Direction"
        '
        'TranslateToolStripMenuItem1
        '
        Me.TranslateToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TranslateANewWordDocumentToolStripMenuItem, Me.AlignPreviousTranslationsToolStripMenuItem, Me.TranslateAnMSPowerPointFileToolStripMenuItem})
        Me.TranslateToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TranslateToolStripMenuItem1.Name = "TranslateToolStripMenuItem1"
        Me.TranslateToolStripMenuItem1.Size = New System.Drawing.Size(78, 20)
        Me.TranslateToolStripMenuItem1.Text = "Translate"
        '
        'TranslateANewWordDocumentToolStripMenuItem
        '
        Me.TranslateANewWordDocumentToolStripMenuItem.Name = "TranslateANewWordDocumentToolStripMenuItem"
        Me.TranslateANewWordDocumentToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.TranslateANewWordDocumentToolStripMenuItem.Text = "Translate an MSWord Document"
        '
        'AlignPreviousTranslationsToolStripMenuItem
        '
        Me.AlignPreviousTranslationsToolStripMenuItem.Name = "AlignPreviousTranslationsToolStripMenuItem"
        Me.AlignPreviousTranslationsToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AlignPreviousTranslationsToolStripMenuItem.Text = "Align Previous Translations"
        '
        'TranslateAnMSPowerPointFileToolStripMenuItem
        '
        Me.TranslateAnMSPowerPointFileToolStripMenuItem.Name = "TranslateAnMSPowerPointFileToolStripMenuItem"
        Me.TranslateAnMSPowerPointFileToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.TranslateAnMSPowerPointFileToolStripMenuItem.Text = "Translate an MS PowerPoint file"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SegmentationTMRulesToolStripMenuItem, Me.AboutHandyTranslatorToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'SegmentationTMRulesToolStripMenuItem
        '
        Me.SegmentationTMRulesToolStripMenuItem.Name = "SegmentationTMRulesToolStripMenuItem"
        Me.SegmentationTMRulesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SegmentationTMRulesToolStripMenuItem.Text = "Segmentation"
        '
        'AboutHandyTranslatorToolStripMenuItem
        '
        Me.AboutHandyTranslatorToolStripMenuItem.Name = "AboutHandyTranslatorToolStripMenuItem"
        Me.AboutHandyTranslatorToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AboutHandyTranslatorToolStripMenuItem.Text = "About HandyTranslator"
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 299)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "TU #:"
        '
        'Right_Seg_Box_Label
        '
        Me.Right_Seg_Box_Label.AutoSize = True
        Me.Right_Seg_Box_Label.BackColor = System.Drawing.Color.Transparent
        Me.Right_Seg_Box_Label.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Right_Seg_Box_Label.Location = New System.Drawing.Point(578, 74)
        Me.Right_Seg_Box_Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Right_Seg_Box_Label.Name = "Right_Seg_Box_Label"
        Me.Right_Seg_Box_Label.Size = New System.Drawing.Size(58, 21)
        Me.Right_Seg_Box_Label.TabIndex = 18
        Me.Right_Seg_Box_Label.Text = "Target"
        '
        'Left_Seg_Box_Label
        '
        Me.Left_Seg_Box_Label.AutoSize = True
        Me.Left_Seg_Box_Label.BackColor = System.Drawing.Color.Transparent
        Me.Left_Seg_Box_Label.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Left_Seg_Box_Label.Location = New System.Drawing.Point(181, 75)
        Me.Left_Seg_Box_Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Left_Seg_Box_Label.Name = "Left_Seg_Box_Label"
        Me.Left_Seg_Box_Label.Size = New System.Drawing.Size(61, 21)
        Me.Left_Seg_Box_Label.TabIndex = 17
        Me.Left_Seg_Box_Label.Text = "Source"
        '
        'Chng_Dir_Btn
        '
        Me.Chng_Dir_Btn.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Chng_Dir_Btn.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.Chng_Dir_Btn.FlatAppearance.BorderSize = 2
        Me.Chng_Dir_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Chng_Dir_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
        Me.Chng_Dir_Btn.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chng_Dir_Btn.ForeColor = System.Drawing.Color.DarkBlue
        Me.Chng_Dir_Btn.Image = My.Resources.Resources.Change_Direction_Button
        Me.Chng_Dir_Btn.Location = New System.Drawing.Point(380, 75)
        Me.Chng_Dir_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Chng_Dir_Btn.Name = "Chng_Dir_Btn"
        Me.Chng_Dir_Btn.Size = New System.Drawing.Size(35, 32)
        Me.Chng_Dir_Btn.TabIndex = 21
        Me.Chng_Dir_Btn.UseVisualStyleBackColor = False
        '
        'Search_Btn
        '
        Me.Search_Btn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Search_Btn.Location = New System.Drawing.Point(325, 300)
        Me.Search_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Search_Btn.Name = "Search_Btn"
        Me.Search_Btn.Size = New System.Drawing.Size(64, 25)
        Me.Search_Btn.TabIndex = 22
        Me.Search_Btn.Text = "Search:"
        Me.Search_Btn.UseVisualStyleBackColor = True
        '
        'Search_Text_Box
        '
        Me.Search_Text_Box.Location = New System.Drawing.Point(398, 299)
        Me.Search_Text_Box.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Search_Text_Box.Name = "Search_Text_Box"
        Me.Search_Text_Box.Size = New System.Drawing.Size(382, 23)
        Me.Search_Text_Box.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(173, 300)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 17)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Of:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(322, 330)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "TM:"
        Me.Label2.Visible = False
        '
        'Seg_Number
        '
        Me.Seg_Number.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Seg_Number.AutoSize = True
        Me.Seg_Number.BackColor = System.Drawing.Color.Transparent
        Me.Seg_Number.Location = New System.Drawing.Point(93, 302)
        Me.Seg_Number.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Seg_Number.Name = "Seg_Number"
        Me.Seg_Number.Size = New System.Drawing.Size(12, 17)
        Me.Seg_Number.TabIndex = 28
        Me.Seg_Number.Text = " "
        '
        'Last_Seg_Number
        '
        Me.Last_Seg_Number.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Last_Seg_Number.AutoSize = True
        Me.Last_Seg_Number.BackColor = System.Drawing.Color.Transparent
        Me.Last_Seg_Number.Location = New System.Drawing.Point(215, 303)
        Me.Last_Seg_Number.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Last_Seg_Number.Name = "Last_Seg_Number"
        Me.Last_Seg_Number.Size = New System.Drawing.Size(12, 17)
        Me.Last_Seg_Number.TabIndex = 29
        Me.Last_Seg_Number.Text = " "
        '
        'TM_Name
        '
        Me.TM_Name.AutoSize = True
        Me.TM_Name.BackColor = System.Drawing.Color.Transparent
        Me.TM_Name.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TM_Name.Location = New System.Drawing.Point(395, 330)
        Me.TM_Name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TM_Name.Name = "TM_Name"
        Me.TM_Name.Size = New System.Drawing.Size(10, 14)
        Me.TM_Name.TabIndex = 30
        Me.TM_Name.Text = " "
        '
        'Reverse_Btn
        '
        Me.Reverse_Btn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Reverse_Btn.Location = New System.Drawing.Point(152, 335)
        Me.Reverse_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Reverse_Btn.Name = "Reverse_Btn"
        Me.Reverse_Btn.Size = New System.Drawing.Size(67, 25)
        Me.Reverse_Btn.TabIndex = 31
        Me.Reverse_Btn.Text = "Reverse"
        Me.Reverse_Btn.UseVisualStyleBackColor = True
        '
        'Delete_Btn
        '
        Me.Delete_Btn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Delete_Btn.Location = New System.Drawing.Point(152, 363)
        Me.Delete_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Delete_Btn.Name = "Delete_Btn"
        Me.Delete_Btn.Size = New System.Drawing.Size(67, 25)
        Me.Delete_Btn.TabIndex = 32
        Me.Delete_Btn.Text = "Delete"
        Me.Delete_Btn.UseVisualStyleBackColor = True
        '
        'File_Open_ProgBar
        '
        Me.File_Open_ProgBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.File_Open_ProgBar.ForeColor = System.Drawing.Color.MediumBlue
        Me.File_Open_ProgBar.Location = New System.Drawing.Point(14, 289)
        Me.File_Open_ProgBar.Name = "File_Open_ProgBar"
        Me.File_Open_ProgBar.Size = New System.Drawing.Size(768, 10)
        Me.File_Open_ProgBar.Step = 1
        Me.File_Open_ProgBar.TabIndex = 33
        Me.File_Open_ProgBar.UseWaitCursor = True
        Me.File_Open_ProgBar.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(321, 346)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Glossary:"
        Me.Label3.Visible = False
        '
        'Glossary_Name
        '
        Me.Glossary_Name.AutoSize = True
        Me.Glossary_Name.BackColor = System.Drawing.Color.Transparent
        Me.Glossary_Name.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Glossary_Name.Location = New System.Drawing.Point(395, 346)
        Me.Glossary_Name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Glossary_Name.Name = "Glossary_Name"
        Me.Glossary_Name.Size = New System.Drawing.Size(10, 14)
        Me.Glossary_Name.TabIndex = 35
        Me.Glossary_Name.Text = " "
        '
        'Arb_Seg_Text_Dir_Right_Btn
        '
        Me.Arb_Seg_Text_Dir_Right_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arb_Seg_Text_Dir_Right_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Arb_Seg_Text_Dir_Right_Btn.Location = New System.Drawing.Point(762, 87)
        Me.Arb_Seg_Text_Dir_Right_Btn.Name = "Arb_Seg_Text_Dir_Right_Btn"
        Me.Arb_Seg_Text_Dir_Right_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Arb_Seg_Text_Dir_Right_Btn.TabIndex = 36
        Me.Arb_Seg_Text_Dir_Right_Btn.Text = ">"
        Me.Arb_Seg_Text_Dir_Right_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Arb_Seg_Text_Dir_Right_Btn.UseVisualStyleBackColor = True
        '
        'Eng_Seg_Text_Dir_Right_Btn
        '
        Me.Eng_Seg_Text_Dir_Right_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eng_Seg_Text_Dir_Right_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Eng_Seg_Text_Dir_Right_Btn.Location = New System.Drawing.Point(30, 87)
        Me.Eng_Seg_Text_Dir_Right_Btn.Name = "Eng_Seg_Text_Dir_Right_Btn"
        Me.Eng_Seg_Text_Dir_Right_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Eng_Seg_Text_Dir_Right_Btn.TabIndex = 37
        Me.Eng_Seg_Text_Dir_Right_Btn.Text = ">"
        Me.Eng_Seg_Text_Dir_Right_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Eng_Seg_Text_Dir_Right_Btn.UseVisualStyleBackColor = True
        '
        'Arb_Seg_Text_Dir_Left_Btn
        '
        Me.Arb_Seg_Text_Dir_Left_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arb_Seg_Text_Dir_Left_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Arb_Seg_Text_Dir_Left_Btn.Location = New System.Drawing.Point(743, 87)
        Me.Arb_Seg_Text_Dir_Left_Btn.Name = "Arb_Seg_Text_Dir_Left_Btn"
        Me.Arb_Seg_Text_Dir_Left_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Arb_Seg_Text_Dir_Left_Btn.TabIndex = 38
        Me.Arb_Seg_Text_Dir_Left_Btn.Text = "<"
        Me.Arb_Seg_Text_Dir_Left_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Arb_Seg_Text_Dir_Left_Btn.UseVisualStyleBackColor = True
        '
        'Eng_Seg_Text_Dir_Left_Btn
        '
        Me.Eng_Seg_Text_Dir_Left_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eng_Seg_Text_Dir_Left_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Eng_Seg_Text_Dir_Left_Btn.Location = New System.Drawing.Point(12, 87)
        Me.Eng_Seg_Text_Dir_Left_Btn.Name = "Eng_Seg_Text_Dir_Left_Btn"
        Me.Eng_Seg_Text_Dir_Left_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Eng_Seg_Text_Dir_Left_Btn.TabIndex = 39
        Me.Eng_Seg_Text_Dir_Left_Btn.Text = "<"
        Me.Eng_Seg_Text_Dir_Left_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Eng_Seg_Text_Dir_Left_Btn.UseVisualStyleBackColor = True
        '
        'Btn_Description
        '
        Me.Btn_Description.AutoSize = True
        Me.Btn_Description.BackColor = System.Drawing.Color.PapayaWhip
        Me.Btn_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Btn_Description.Location = New System.Drawing.Point(453, 333)
        Me.Btn_Description.Name = "Btn_Description"
        Me.Btn_Description.Size = New System.Drawing.Size(2, 19)
        Me.Btn_Description.TabIndex = 40
        Me.Btn_Description.Visible = False
        '
        'Add_New_TU_Btn
        '
        Me.Add_New_TU_Btn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Add_New_TU_Btn.Location = New System.Drawing.Point(223, 335)
        Me.Add_New_TU_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Add_New_TU_Btn.Name = "Add_New_TU_Btn"
        Me.Add_New_TU_Btn.Size = New System.Drawing.Size(60, 53)
        Me.Add_New_TU_Btn.TabIndex = 41
        Me.Add_New_TU_Btn.Text = "Add As NewTU"
        Me.Add_New_TU_Btn.UseVisualStyleBackColor = True
        '
        'Google_translate_btn
        '
        Me.Google_translate_btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Google_translate_btn.BackgroundImage = CType(resources.GetObject("Google_translate_btn.BackgroundImage"), System.Drawing.Image)
        Me.Google_translate_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Google_translate_btn.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Google_translate_btn.ImageKey = "(none)"
        Me.Google_translate_btn.Location = New System.Drawing.Point(374, 178)
        Me.Google_translate_btn.Margin = New System.Windows.Forms.Padding(0)
        Me.Google_translate_btn.Name = "Google_translate_btn"
        Me.Google_translate_btn.Size = New System.Drawing.Size(44, 24)
        Me.Google_translate_btn.TabIndex = 52
        Me.Google_translate_btn.UseVisualStyleBackColor = True
        '
        'Languages_btn
        '
        Me.Languages_btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Languages_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Languages_btn.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Languages_btn.ImageKey = "(none)"
        Me.Languages_btn.Location = New System.Drawing.Point(374, 245)
        Me.Languages_btn.Margin = New System.Windows.Forms.Padding(0)
        Me.Languages_btn.Name = "Languages_btn"
        Me.Languages_btn.Size = New System.Drawing.Size(44, 40)
        Me.Languages_btn.TabIndex = 50
        Me.Languages_btn.Text = "Lang- uages"
        Me.Languages_btn.UseVisualStyleBackColor = True
        '
        'Bing_Translator_Btn
        '
        Me.Bing_Translator_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Bing_Translator_Btn.BackgroundImage = CType(resources.GetObject("Bing_Translator_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Bing_Translator_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bing_Translator_Btn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bing_Translator_Btn.ImageKey = "(none)"
        Me.Bing_Translator_Btn.Location = New System.Drawing.Point(374, 112)
        Me.Bing_Translator_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Bing_Translator_Btn.Name = "Bing_Translator_Btn"
        Me.Bing_Translator_Btn.Size = New System.Drawing.Size(44, 24)
        Me.Bing_Translator_Btn.TabIndex = 49
        Me.Bing_Translator_Btn.UseVisualStyleBackColor = True
        '
        'Trjm_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(796, 395)
        Me.Controls.Add(Me.Google_translate_btn)
        Me.Controls.Add(Me.Languages_btn)
        Me.Controls.Add(Me.Bing_Translator_Btn)
        Me.Controls.Add(Me.Add_New_TU_Btn)
        Me.Controls.Add(Me.Btn_Description)
        Me.Controls.Add(Me.Eng_Seg_Text_Dir_Left_Btn)
        Me.Controls.Add(Me.Arb_Seg_Text_Dir_Left_Btn)
        Me.Controls.Add(Me.Eng_Seg_Text_Dir_Right_Btn)
        Me.Controls.Add(Me.Arb_Seg_Text_Dir_Right_Btn)
        Me.Controls.Add(Me.Glossary_Name)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.File_Open_ProgBar)
        Me.Controls.Add(Me.Delete_Btn)
        Me.Controls.Add(Me.Reverse_Btn)
        Me.Controls.Add(Me.TM_Name)
        Me.Controls.Add(Me.Last_Seg_Number)
        Me.Controls.Add(Me.Seg_Number)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Search_Text_Box)
        Me.Controls.Add(Me.Search_Btn)
        Me.Controls.Add(Me.Chng_Dir_Btn)
        Me.Controls.Add(Me.Right_Seg_Box_Label)
        Me.Controls.Add(Me.Left_Seg_Box_Label)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Next_Seg)
        Me.Controls.Add(Me.Previos_Seg)
        Me.Controls.Add(Me.Last_Seg)
        Me.Controls.Add(Me.First_Seg)
        Me.Controls.Add(Me.Arb_Seg)
        Me.Controls.Add(Me.Eng_Seg)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.Name = "Trjm_Form"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HandyTranslator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
