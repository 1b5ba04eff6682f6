Partial Class Trns_Form
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trns_Form))
        Me.Source_Box = New System.Windows.Forms.RichTextBox()
        Me.Table1 = New System.Windows.Forms.TableLayoutPanel()
        Me.End_Btn = New System.Windows.Forms.Button()
        Me.Result_Btn = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Search_Btn = New System.Windows.Forms.Button()
        Me.Clean_Up_Btn = New System.Windows.Forms.Button()
        Me.Show_Source_Btn = New System.Windows.Forms.Button()
        Me.Accept_Btn = New System.Windows.Forms.Button()
        Me.Target_Box = New System.Windows.Forms.RichTextBox()
        Me.Previous_Btn = New System.Windows.Forms.Button()
        Me.Next_Btn = New System.Windows.Forms.Button()
        Me.Lable1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Table2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Old_Source_Box = New System.Windows.Forms.TextBox()
        Me.Change_Old_Src_Box_Font = New System.Windows.Forms.Button()
        Me.Progress_Bar = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Table3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Full_Screen_Text_Btn = New System.Windows.Forms.Button()
        Me.Full_Screen_Text_Btn_Image_List = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Search_Type_Lbl = New System.Windows.Forms.Label()
        Me.Change_Search_Type_Btn = New System.Windows.Forms.Button()
        Me.Expand_Btn2 = New System.Windows.Forms.Button()
        Me.Shrink_Btn = New System.Windows.Forms.Button()
        Me.Accept_and_Update_Btn = New System.Windows.Forms.Button()
        Me.Btn_Description = New System.Windows.Forms.Label()
        Me.Chng_Src_Box_Font_Btn = New System.Windows.Forms.Button()
        Me.Chng_Trgt_Box_Font_Btn = New System.Windows.Forms.Button()
        Me.Closest_1 = New System.Windows.Forms.RadioButton()
        Me.Closest_2 = New System.Windows.Forms.RadioButton()
        Me.Closest_3 = New System.Windows.Forms.RadioButton()
        Me.Closest_4 = New System.Windows.Forms.RadioButton()
        Me.Radio_Buttons_Table = New System.Windows.Forms.TableLayoutPanel()
        Me.Or_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Btn_Description_Percentage = New System.Windows.Forms.Label()
        Me.Target_Box_Text_Dir_Left_Btn = New System.Windows.Forms.Button()
        Me.Target_Box_Text_Dir_Right_Btn = New System.Windows.Forms.Button()
        Me.Source_Box_Text_Dir_Left_Btn = New System.Windows.Forms.Button()
        Me.Source_Box_Text_Dir_Right_Btn = New System.Windows.Forms.Button()
        Me.Bing_Translator_Btn = New System.Windows.Forms.Button()
        Me.Languages_btn = New System.Windows.Forms.Button()
        Me.Bing_Translate_All_Btn = New System.Windows.Forms.Button()
        Me.Google_Translate_All_Btn = New System.Windows.Forms.Button()
        Me.Google_translate_btn = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout
        Me.Table2.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        Me.Table3.SuspendLayout
        Me.Radio_Buttons_Table.SuspendLayout
        CType(Me.Or_PictureBox,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Source_Box
        '
        Me.Source_Box.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Source_Box.AutoWordSelection = true
        Me.Source_Box.BackColor = System.Drawing.Color.White
        Me.Source_Box.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Source_Box.Location = New System.Drawing.Point(67, 5)
        Me.Source_Box.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Source_Box.Name = "Source_Box"
        Me.Source_Box.Size = New System.Drawing.Size(300, 130)
        Me.Source_Box.TabIndex = 1
        Me.Source_Box.Text = ""
        '
        'Table1
        '
        Me.Table1.AutoSize = true
        Me.Table1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Table1.BackgroundImage = My.Resources.Resources.Unused_Button
        Me.Table1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Table1.ColumnCount = 16
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.23077!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.76923!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 51!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23!))
        Me.Table1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.Table1.Location = New System.Drawing.Point(50, 166)
        Me.Table1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Table1.Name = "Table1"
        Me.Table1.RowCount = 1
        Me.Table1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.Table1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1!))
        Me.Table1.Size = New System.Drawing.Size(621, 0)
        Me.Table1.TabIndex = 2
        '
        'End_Btn
        '
        Me.End_Btn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.End_Btn.BackgroundImage = CType(resources.GetObject("End_Btn.BackgroundImage"),System.Drawing.Image)
        Me.End_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.End_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.End_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.End_Btn.Location = New System.Drawing.Point(711, 1)
        Me.End_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.End_Btn.Name = "End_Btn"
        Me.End_Btn.Size = New System.Drawing.Size(35, 29)
        Me.End_Btn.TabIndex = 3
        Me.End_Btn.UseVisualStyleBackColor = true
        '
        'Result_Btn
        '
        Me.Result_Btn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Result_Btn.BackColor = System.Drawing.SystemColors.Control
        Me.Result_Btn.BackgroundImage = My.Resources.Resources.Notebook_paper_01
        Me.Result_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Result_Btn.CausesValidation = false
        Me.Result_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Result_Btn.Enabled = false
        Me.Result_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Result_Btn.Location = New System.Drawing.Point(702, 4)
        Me.Result_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Result_Btn.Name = "Result_Btn"
        Me.Result_Btn.Size = New System.Drawing.Size(48, 61)
        Me.Result_Btn.TabIndex = 4
        Me.Result_Btn.UseVisualStyleBackColor = true
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.BackgroundImage = My.Resources.Resources.Change_Direction_Button
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button1.Location = New System.Drawing.Point(452, 1)
        Me.Button1.Margin = New System.Windows.Forms.Padding(1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 29)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = true
        '
        'Search_Btn
        '
        Me.Search_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Search_Btn.BackgroundImage = My.Resources.Resources.Search_Button
        Me.Search_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Search_Btn.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Search_Btn.Location = New System.Drawing.Point(420, 1)
        Me.Search_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Search_Btn.Name = "Search_Btn"
        Me.Search_Btn.Size = New System.Drawing.Size(30, 29)
        Me.Search_Btn.TabIndex = 8
        Me.Search_Btn.UseVisualStyleBackColor = true
        '
        'Clean_Up_Btn
        '
        Me.Clean_Up_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Clean_Up_Btn.BackgroundImage = My.Resources.Resources.Clean_Button
        Me.Clean_Up_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Clean_Up_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Clean_Up_Btn.Location = New System.Drawing.Point(394, 1)
        Me.Clean_Up_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Clean_Up_Btn.Name = "Clean_Up_Btn"
        Me.Clean_Up_Btn.Size = New System.Drawing.Size(24, 29)
        Me.Clean_Up_Btn.TabIndex = 1
        Me.Clean_Up_Btn.UseVisualStyleBackColor = true
        '
        'Show_Source_Btn
        '
        Me.Show_Source_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Show_Source_Btn.BackgroundImage = My.Resources.Resources.Show_Hide_Botton
        Me.Show_Source_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Show_Source_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Show_Source_Btn.Location = New System.Drawing.Point(362, 1)
        Me.Show_Source_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Show_Source_Btn.Name = "Show_Source_Btn"
        Me.Show_Source_Btn.Size = New System.Drawing.Size(30, 29)
        Me.Show_Source_Btn.TabIndex = 5
        Me.Show_Source_Btn.UseVisualStyleBackColor = true
        '
        'Accept_Btn
        '
        Me.Accept_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Accept_Btn.BackgroundImage = My.Resources.Resources.OK_Button
        Me.Accept_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Accept_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.Accept_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Accept_Btn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Accept_Btn.Location = New System.Drawing.Point(333, 1)
        Me.Accept_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Accept_Btn.Name = "Accept_Btn"
        Me.Accept_Btn.Size = New System.Drawing.Size(27, 29)
        Me.Accept_Btn.TabIndex = 0
        Me.Accept_Btn.UseVisualStyleBackColor = true
        '
        'Target_Box
        '
        Me.Target_Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Target_Box.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.Target_Box.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Target_Box.HideSelection = false
        Me.Target_Box.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Target_Box.Location = New System.Drawing.Point(419, 5)
        Me.Target_Box.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Target_Box.Name = "Target_Box"
        Me.Target_Box.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Target_Box.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Target_Box.Size = New System.Drawing.Size(300, 130)
        Me.Target_Box.TabIndex = 0
        Me.Target_Box.Text = ""
        '
        'Previous_Btn
        '
        Me.Previous_Btn.BackgroundImage = CType(resources.GetObject("Previous_Btn.BackgroundImage"),System.Drawing.Image)
        Me.Previous_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Previous_Btn.Location = New System.Drawing.Point(5, 5)
        Me.Previous_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Previous_Btn.Name = "Previous_Btn"
        Me.Previous_Btn.Size = New System.Drawing.Size(42, 115)
        Me.Previous_Btn.TabIndex = 3
        Me.Previous_Btn.UseVisualStyleBackColor = true
        '
        'Next_Btn
        '
        Me.Next_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Next_Btn.BackgroundImage = CType(resources.GetObject("Next_Btn.BackgroundImage"),System.Drawing.Image)
        Me.Next_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Next_Btn.Location = New System.Drawing.Point(5, 120)
        Me.Next_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Next_Btn.Name = "Next_Btn"
        Me.Next_Btn.Size = New System.Drawing.Size(42, 115)
        Me.Next_Btn.TabIndex = 4
        Me.Next_Btn.UseVisualStyleBackColor = true
        '
        'Lable1
        '
        Me.Lable1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lable1.AutoSize = true
        Me.Lable1.BackColor = System.Drawing.Color.Transparent
        Me.Lable1.Font = New System.Drawing.Font("Arial", 6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Lable1.Location = New System.Drawing.Point(3, 23)
        Me.Lable1.Name = "Lable1"
        Me.Lable1.Size = New System.Drawing.Size(18, 23)
        Me.Lable1.TabIndex = 6
        Me.Lable1.Text = "In TM:"
        Me.Lable1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lable1.UseCompatibleTextRendering = true
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.23077!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.76923!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 51!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 7, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.Location = New System.Drawing.Point(120, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(27, 23)
        Me.Button4.TabIndex = 8
        Me.Button4.UseVisualStyleBackColor = true
        '
        'Button5
        '
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Location = New System.Drawing.Point(-69, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 8)
        Me.Button5.TabIndex = 7
        Me.Button5.UseVisualStyleBackColor = true
        '
        'Table2
        '
        Me.Table2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Table2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Table2.BackgroundImage = My.Resources.Resources.Notebook_paper_01
        Me.Table2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Table2.ColumnCount = 4
        Me.Table2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.460432!))
        Me.Table2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 95.53957!))
        Me.Table2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27!))
        Me.Table2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77!))
        Me.Table2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.Table2.Controls.Add(Me.Lable1, 0, 0)
        Me.Table2.Controls.Add(Me.Old_Source_Box, 1, 0)
        Me.Table2.Controls.Add(Me.Change_Old_Src_Box_Font, 2, 0)
        Me.Table2.Controls.Add(Me.Result_Btn, 3, 0)
        Me.Table2.Location = New System.Drawing.Point(50, 166)
        Me.Table2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Table2.Name = "Table2"
        Me.Table2.RowCount = 1
        Me.Table2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.Table2.Size = New System.Drawing.Size(751, 69)
        Me.Table2.TabIndex = 8
        '
        'Old_Source_Box
        '
        Me.Old_Source_Box.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Old_Source_Box.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Old_Source_Box.Location = New System.Drawing.Point(31, 5)
        Me.Old_Source_Box.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Old_Source_Box.Multiline = true
        Me.Old_Source_Box.Name = "Old_Source_Box"
        Me.Old_Source_Box.ReadOnly = true
        Me.Old_Source_Box.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Old_Source_Box.Size = New System.Drawing.Size(612, 58)
        Me.Old_Source_Box.TabIndex = 20
        '
        'Change_Old_Src_Box_Font
        '
        Me.Change_Old_Src_Box_Font.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Change_Old_Src_Box_Font.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Change_Old_Src_Box_Font.Image = My.Resources.Resources.Font_Button3
        Me.Change_Old_Src_Box_Font.Location = New System.Drawing.Point(649, 5)
        Me.Change_Old_Src_Box_Font.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Change_Old_Src_Box_Font.Name = "Change_Old_Src_Box_Font"
        Me.Change_Old_Src_Box_Font.Size = New System.Drawing.Size(21, 58)
        Me.Change_Old_Src_Box_Font.TabIndex = 20
        Me.Change_Old_Src_Box_Font.UseVisualStyleBackColor = true
        '
        'Progress_Bar
        '
        Me.Progress_Bar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Progress_Bar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Progress_Bar.ForeColor = System.Drawing.SystemColors.Info
        Me.Progress_Bar.Location = New System.Drawing.Point(157, 3)
        Me.Progress_Bar.Name = "Progress_Bar"
        Me.Progress_Bar.Size = New System.Drawing.Size(147, 24)
        Me.Progress_Bar.TabIndex = 21
        Me.Progress_Bar.Visible = false
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = true
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackgroundImage = My.Resources.Resources.Unused_Button
        Me.TableLayoutPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel2.ColumnCount = 16
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.23077!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.76923!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 61!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 7, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.RtL_Arrow
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button2.Location = New System.Drawing.Point(-44, 1)
        Me.Button2.Margin = New System.Windows.Forms.Padding(1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 27)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Dir"
        Me.Button2.UseVisualStyleBackColor = true
        '
        'Button3
        '
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(-211, 1)
        Me.Button3.Margin = New System.Windows.Forms.Padding(1)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(54, 27)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Move"
        Me.Button3.UseVisualStyleBackColor = true
        '
        'Table3
        '
        Me.Table3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Table3.BackColor = System.Drawing.Color.Transparent
        Me.Table3.ColumnCount = 14
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.29562!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.910892!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.809052!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.87412!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.507042!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.218618!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.641749!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.654443!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.641749!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.077574!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.359662!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.077574!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.93653!))
        Me.Table3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 174!))
        Me.Table3.Controls.Add(Me.Full_Screen_Text_Btn, 12, 0)
        Me.Table3.Controls.Add(Me.Button1, 9, 0)
        Me.Table3.Controls.Add(Me.Search_Btn, 8, 0)
        Me.Table3.Controls.Add(Me.Clean_Up_Btn, 7, 0)
        Me.Table3.Controls.Add(Me.Show_Source_Btn, 6, 0)
        Me.Table3.Controls.Add(Me.Progress_Bar, 3, 0)
        Me.Table3.Controls.Add(Me.Label1, 0, 0)
        Me.Table3.Controls.Add(Me.Search_Type_Lbl, 1, 0)
        Me.Table3.Controls.Add(Me.Change_Search_Type_Btn, 2, 0)
        Me.Table3.Controls.Add(Me.Expand_Btn2, 10, 0)
        Me.Table3.Controls.Add(Me.Shrink_Btn, 11, 0)
        Me.Table3.Controls.Add(Me.Accept_Btn, 5, 0)
        Me.Table3.Controls.Add(Me.Accept_and_Update_Btn, 4, 0)
        Me.Table3.Controls.Add(Me.End_Btn, 13, 0)
        Me.Table3.Location = New System.Drawing.Point(51, 139)
        Me.Table3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Table3.Name = "Table3"
        Me.Table3.RowCount = 1
        Me.Table3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.Table3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31!))
        Me.Table3.Size = New System.Drawing.Size(747, 31)
        Me.Table3.TabIndex = 9
        '
        'Full_Screen_Text_Btn
        '
        Me.Full_Screen_Text_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Full_Screen_Text_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Full_Screen_Text_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Full_Screen_Text_Btn.ImageKey = "Full_Screen_Text_True.jpg"
        Me.Full_Screen_Text_Btn.ImageList = Me.Full_Screen_Text_Btn_Image_List
        Me.Full_Screen_Text_Btn.Location = New System.Drawing.Point(540, 1)
        Me.Full_Screen_Text_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Full_Screen_Text_Btn.Name = "Full_Screen_Text_Btn"
        Me.Full_Screen_Text_Btn.Size = New System.Drawing.Size(26, 29)
        Me.Full_Screen_Text_Btn.TabIndex = 22
        Me.Full_Screen_Text_Btn.UseVisualStyleBackColor = true
        '
        'Full_Screen_Text_Btn_Image_List
        '
        Me.Full_Screen_Text_Btn_Image_List.ImageStream = CType(resources.GetObject("Full_Screen_Text_Btn_Image_List.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.Full_Screen_Text_Btn_Image_List.TransparentColor = System.Drawing.Color.Transparent
        Me.Full_Screen_Text_Btn_Image_List.Images.SetKeyName(0, "Full_Screen_Text_True.jpg")
        Me.Full_Screen_Text_Btn_Image_List.Images.SetKeyName(1, "Full_Screen_Text_False.jpg")
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 28)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Search Type:"
        '
        'Search_Type_Lbl
        '
        Me.Search_Type_Lbl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Search_Type_Lbl.AutoEllipsis = true
        Me.Search_Type_Lbl.AutoSize = true
        Me.Search_Type_Lbl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Search_Type_Lbl.Location = New System.Drawing.Point(80, 0)
        Me.Search_Type_Lbl.Name = "Search_Type_Lbl"
        Me.Search_Type_Lbl.Size = New System.Drawing.Size(42, 31)
        Me.Search_Type_Lbl.TabIndex = 12
        Me.Search_Type_Lbl.Text = "Linear"
        '
        'Change_Search_Type_Btn
        '
        Me.Change_Search_Type_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Change_Search_Type_Btn.BackgroundImage = My.Resources.Resources.Other_Translation_Button
        Me.Change_Search_Type_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Change_Search_Type_Btn.Location = New System.Drawing.Point(128, 1)
        Me.Change_Search_Type_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Change_Search_Type_Btn.Name = "Change_Search_Type_Btn"
        Me.Change_Search_Type_Btn.Size = New System.Drawing.Size(25, 29)
        Me.Change_Search_Type_Btn.TabIndex = 0
        Me.Change_Search_Type_Btn.UseVisualStyleBackColor = true
        '
        'Expand_Btn2
        '
        Me.Expand_Btn2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Expand_Btn2.BackgroundImage = My.Resources.Resources.Expand_Button3
        Me.Expand_Btn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Expand_Btn2.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Expand_Btn2.Location = New System.Drawing.Point(481, 1)
        Me.Expand_Btn2.Margin = New System.Windows.Forms.Padding(1)
        Me.Expand_Btn2.Name = "Expand_Btn2"
        Me.Expand_Btn2.Size = New System.Drawing.Size(28, 29)
        Me.Expand_Btn2.TabIndex = 13
        Me.Expand_Btn2.UseVisualStyleBackColor = true
        '
        'Shrink_Btn
        '
        Me.Shrink_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Shrink_Btn.BackgroundImage = My.Resources.Resources.Shrink_Btn
        Me.Shrink_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Shrink_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Shrink_Btn.Location = New System.Drawing.Point(511, 1)
        Me.Shrink_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Shrink_Btn.Name = "Shrink_Btn"
        Me.Shrink_Btn.Size = New System.Drawing.Size(27, 29)
        Me.Shrink_Btn.TabIndex = 14
        Me.Shrink_Btn.UseVisualStyleBackColor = true
        '
        'Accept_and_Update_Btn
        '
        Me.Accept_and_Update_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Accept_and_Update_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Accept_and_Update_Btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.Accept_and_Update_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Accept_and_Update_Btn.Image = My.Resources.Resources.OK_and_update
        Me.Accept_and_Update_Btn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Accept_and_Update_Btn.Location = New System.Drawing.Point(308, 1)
        Me.Accept_and_Update_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Accept_and_Update_Btn.Name = "Accept_and_Update_Btn"
        Me.Accept_and_Update_Btn.Size = New System.Drawing.Size(23, 29)
        Me.Accept_and_Update_Btn.TabIndex = 15
        Me.Accept_and_Update_Btn.UseVisualStyleBackColor = true
        Me.Accept_and_Update_Btn.Visible = false
        '
        'Btn_Description
        '
        Me.Btn_Description.AutoSize = true
        Me.Btn_Description.BackColor = System.Drawing.Color.Lavender
        Me.Btn_Description.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Btn_Description.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn_Description.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Btn_Description.Location = New System.Drawing.Point(728, 102)
        Me.Btn_Description.MaximumSize = New System.Drawing.Size(583, 615)
        Me.Btn_Description.Name = "Btn_Description"
        Me.Btn_Description.Size = New System.Drawing.Size(2, 18)
        Me.Btn_Description.TabIndex = 10
        Me.Btn_Description.Visible = false
        '
        'Chng_Src_Box_Font_Btn
        '
        Me.Chng_Src_Box_Font_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Chng_Src_Box_Font_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Chng_Src_Box_Font_Btn.Image = My.Resources.Resources.Font_Button3
        Me.Chng_Src_Box_Font_Btn.Location = New System.Drawing.Point(47, 43)
        Me.Chng_Src_Box_Font_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Chng_Src_Box_Font_Btn.Name = "Chng_Src_Box_Font_Btn"
        Me.Chng_Src_Box_Font_Btn.Size = New System.Drawing.Size(20, 32)
        Me.Chng_Src_Box_Font_Btn.TabIndex = 12
        Me.Chng_Src_Box_Font_Btn.UseVisualStyleBackColor = true
        '
        'Chng_Trgt_Box_Font_Btn
        '
        Me.Chng_Trgt_Box_Font_Btn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Chng_Trgt_Box_Font_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Chng_Trgt_Box_Font_Btn.Image = My.Resources.Resources.Font_Button3
        Me.Chng_Trgt_Box_Font_Btn.Location = New System.Drawing.Point(720, 43)
        Me.Chng_Trgt_Box_Font_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Chng_Trgt_Box_Font_Btn.Name = "Chng_Trgt_Box_Font_Btn"
        Me.Chng_Trgt_Box_Font_Btn.Size = New System.Drawing.Size(20, 32)
        Me.Chng_Trgt_Box_Font_Btn.TabIndex = 13
        Me.Chng_Trgt_Box_Font_Btn.UseVisualStyleBackColor = true
        '
        'Closest_1
        '
        Me.Closest_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Closest_1.AutoSize = true
        Me.Closest_1.BackColor = System.Drawing.Color.Transparent
        Me.Closest_1.Checked = true
        Me.Closest_1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Closest_1.FlatAppearance.BorderSize = 20
        Me.Closest_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Closest_1.Location = New System.Drawing.Point(3, 31)
        Me.Closest_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Closest_1.Name = "Closest_1"
        Me.Closest_1.Size = New System.Drawing.Size(57, 19)
        Me.Closest_1.TabIndex = 14
        Me.Closest_1.TabStop = true
        Me.Closest_1.Text = " 1"
        Me.Closest_1.UseVisualStyleBackColor = false
        Me.Closest_1.Visible = false
        '
        'Closest_2
        '
        Me.Closest_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Closest_2.AutoSize = true
        Me.Closest_2.BackColor = System.Drawing.Color.Transparent
        Me.Closest_2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Closest_2.FlatAppearance.BorderSize = 20
        Me.Closest_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Closest_2.Location = New System.Drawing.Point(3, 58)
        Me.Closest_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Closest_2.Name = "Closest_2"
        Me.Closest_2.Size = New System.Drawing.Size(57, 19)
        Me.Closest_2.TabIndex = 15
        Me.Closest_2.Text = " 2"
        Me.Closest_2.UseVisualStyleBackColor = false
        Me.Closest_2.Visible = false
        '
        'Closest_3
        '
        Me.Closest_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Closest_3.AutoSize = true
        Me.Closest_3.BackColor = System.Drawing.Color.Transparent
        Me.Closest_3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Closest_3.FlatAppearance.BorderSize = 20
        Me.Closest_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Closest_3.Location = New System.Drawing.Point(3, 85)
        Me.Closest_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Closest_3.Name = "Closest_3"
        Me.Closest_3.Size = New System.Drawing.Size(57, 19)
        Me.Closest_3.TabIndex = 16
        Me.Closest_3.Text = " 3"
        Me.Closest_3.UseVisualStyleBackColor = false
        Me.Closest_3.Visible = false
        '
        'Closest_4
        '
        Me.Closest_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Closest_4.AutoSize = true
        Me.Closest_4.BackColor = System.Drawing.Color.Transparent
        Me.Closest_4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Closest_4.FlatAppearance.BorderSize = 20
        Me.Closest_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Closest_4.Location = New System.Drawing.Point(3, 112)
        Me.Closest_4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Closest_4.Name = "Closest_4"
        Me.Closest_4.Size = New System.Drawing.Size(57, 15)
        Me.Closest_4.TabIndex = 17
        Me.Closest_4.Text = " 4"
        Me.Closest_4.UseVisualStyleBackColor = false
        Me.Closest_4.Visible = false
        '
        'Radio_Buttons_Table
        '
        Me.Radio_Buttons_Table.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Radio_Buttons_Table.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Radio_Buttons_Table.BackgroundImage = My.Resources.Resources.Notebook_paper_01
        Me.Radio_Buttons_Table.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Radio_Buttons_Table.ColumnCount = 1
        Me.Radio_Buttons_Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.Radio_Buttons_Table.Controls.Add(Me.Closest_4, 0, 4)
        Me.Radio_Buttons_Table.Controls.Add(Me.Closest_3, 0, 3)
        Me.Radio_Buttons_Table.Controls.Add(Me.Closest_2, 0, 2)
        Me.Radio_Buttons_Table.Controls.Add(Me.Closest_1, 0, 1)
        Me.Radio_Buttons_Table.Controls.Add(Me.Or_PictureBox, 0, 0)
        Me.Radio_Buttons_Table.Location = New System.Drawing.Point(743, 6)
        Me.Radio_Buttons_Table.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radio_Buttons_Table.Name = "Radio_Buttons_Table"
        Me.Radio_Buttons_Table.RowCount = 5
        Me.Radio_Buttons_Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.Radio_Buttons_Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.Radio_Buttons_Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.Radio_Buttons_Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.Radio_Buttons_Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.Radio_Buttons_Table.Size = New System.Drawing.Size(58, 131)
        Me.Radio_Buttons_Table.TabIndex = 18
        '
        'Or_PictureBox
        '
        Me.Or_PictureBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Or_PictureBox.BackColor = System.Drawing.Color.Transparent
        Me.Or_PictureBox.BackgroundImage = CType(resources.GetObject("Or_PictureBox.BackgroundImage"),System.Drawing.Image)
        Me.Or_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Or_PictureBox.Location = New System.Drawing.Point(3, 3)
        Me.Or_PictureBox.Name = "Or_PictureBox"
        Me.Or_PictureBox.Size = New System.Drawing.Size(57, 21)
        Me.Or_PictureBox.TabIndex = 22
        Me.Or_PictureBox.TabStop = false
        '
        'Btn_Description_Percentage
        '
        Me.Btn_Description_Percentage.AutoSize = true
        Me.Btn_Description_Percentage.BackColor = System.Drawing.Color.Lavender
        Me.Btn_Description_Percentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Btn_Description_Percentage.Cursor = System.Windows.Forms.Cursors.Default
        Me.Btn_Description_Percentage.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Btn_Description_Percentage.Location = New System.Drawing.Point(728, 79)
        Me.Btn_Description_Percentage.MaximumSize = New System.Drawing.Size(583, 615)
        Me.Btn_Description_Percentage.Name = "Btn_Description_Percentage"
        Me.Btn_Description_Percentage.Size = New System.Drawing.Size(2, 18)
        Me.Btn_Description_Percentage.TabIndex = 19
        Me.Btn_Description_Percentage.Visible = false
        '
        'Target_Box_Text_Dir_Left_Btn
        '
        Me.Target_Box_Text_Dir_Left_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Target_Box_Text_Dir_Left_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Target_Box_Text_Dir_Left_Btn.Location = New System.Drawing.Point(720, 24)
        Me.Target_Box_Text_Dir_Left_Btn.Name = "Target_Box_Text_Dir_Left_Btn"
        Me.Target_Box_Text_Dir_Left_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Target_Box_Text_Dir_Left_Btn.TabIndex = 40
        Me.Target_Box_Text_Dir_Left_Btn.Text = "<"
        Me.Target_Box_Text_Dir_Left_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Target_Box_Text_Dir_Left_Btn.UseVisualStyleBackColor = true
        '
        'Target_Box_Text_Dir_Right_Btn
        '
        Me.Target_Box_Text_Dir_Right_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Target_Box_Text_Dir_Right_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Target_Box_Text_Dir_Right_Btn.Location = New System.Drawing.Point(720, 5)
        Me.Target_Box_Text_Dir_Right_Btn.Name = "Target_Box_Text_Dir_Right_Btn"
        Me.Target_Box_Text_Dir_Right_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Target_Box_Text_Dir_Right_Btn.TabIndex = 39
        Me.Target_Box_Text_Dir_Right_Btn.Text = ">"
        Me.Target_Box_Text_Dir_Right_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Target_Box_Text_Dir_Right_Btn.UseVisualStyleBackColor = true
        '
        'Source_Box_Text_Dir_Left_Btn
        '
        Me.Source_Box_Text_Dir_Left_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Source_Box_Text_Dir_Left_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Source_Box_Text_Dir_Left_Btn.Location = New System.Drawing.Point(47, 6)
        Me.Source_Box_Text_Dir_Left_Btn.Name = "Source_Box_Text_Dir_Left_Btn"
        Me.Source_Box_Text_Dir_Left_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Source_Box_Text_Dir_Left_Btn.TabIndex = 42
        Me.Source_Box_Text_Dir_Left_Btn.Text = "<"
        Me.Source_Box_Text_Dir_Left_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Source_Box_Text_Dir_Left_Btn.UseVisualStyleBackColor = true
        '
        'Source_Box_Text_Dir_Right_Btn
        '
        Me.Source_Box_Text_Dir_Right_Btn.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Source_Box_Text_Dir_Right_Btn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Source_Box_Text_Dir_Right_Btn.Location = New System.Drawing.Point(47, 24)
        Me.Source_Box_Text_Dir_Right_Btn.Name = "Source_Box_Text_Dir_Right_Btn"
        Me.Source_Box_Text_Dir_Right_Btn.Size = New System.Drawing.Size(20, 20)
        Me.Source_Box_Text_Dir_Right_Btn.TabIndex = 41
        Me.Source_Box_Text_Dir_Right_Btn.Text = ">"
        Me.Source_Box_Text_Dir_Right_Btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Source_Box_Text_Dir_Right_Btn.UseVisualStyleBackColor = true
        '
        'Bing_Translator_Btn
        '
        Me.Bing_Translator_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Bing_Translator_Btn.BackgroundImage = CType(resources.GetObject("Bing_Translator_Btn.BackgroundImage"),System.Drawing.Image)
        Me.Bing_Translator_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bing_Translator_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Bing_Translator_Btn.ImageKey = "(none)"
        Me.Bing_Translator_Btn.Location = New System.Drawing.Point(371, 6)
        Me.Bing_Translator_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Bing_Translator_Btn.Name = "Bing_Translator_Btn"
        Me.Bing_Translator_Btn.Size = New System.Drawing.Size(44, 24)
        Me.Bing_Translator_Btn.TabIndex = 43
        Me.Bing_Translator_Btn.UseVisualStyleBackColor = true
        '
        'Languages_btn
        '
        Me.Languages_btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Languages_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Languages_btn.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Languages_btn.ImageKey = "(none)"
        Me.Languages_btn.Location = New System.Drawing.Point(371, 96)
        Me.Languages_btn.Margin = New System.Windows.Forms.Padding(0)
        Me.Languages_btn.Name = "Languages_btn"
        Me.Languages_btn.Size = New System.Drawing.Size(44, 40)
        Me.Languages_btn.TabIndex = 45
        Me.Languages_btn.Text = "Lang- uages"
        Me.Languages_btn.UseVisualStyleBackColor = true
        '
        'Bing_Translate_All_Btn
        '
        Me.Bing_Translate_All_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Bing_Translate_All_Btn.BackgroundImage = CType(resources.GetObject("Bing_Translate_All_Btn.BackgroundImage"),System.Drawing.Image)
        Me.Bing_Translate_All_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Bing_Translate_All_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Bing_Translate_All_Btn.ImageKey = "(none)"
        Me.Bing_Translate_All_Btn.Location = New System.Drawing.Point(371, 29)
        Me.Bing_Translate_All_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Bing_Translate_All_Btn.Name = "Bing_Translate_All_Btn"
        Me.Bing_Translate_All_Btn.Size = New System.Drawing.Size(44, 24)
        Me.Bing_Translate_All_Btn.TabIndex = 46
        Me.Bing_Translate_All_Btn.UseVisualStyleBackColor = true
        '
        'Google_Translate_All_Btn
        '
        Me.Google_Translate_All_Btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Google_Translate_All_Btn.BackgroundImage = CType(resources.GetObject("Google_Translate_All_Btn.BackgroundImage"),System.Drawing.Image)
        Me.Google_Translate_All_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Google_Translate_All_Btn.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Google_Translate_All_Btn.ImageKey = "(none)"
        Me.Google_Translate_All_Btn.Location = New System.Drawing.Point(371, 75)
        Me.Google_Translate_All_Btn.Margin = New System.Windows.Forms.Padding(1)
        Me.Google_Translate_All_Btn.Name = "Google_Translate_All_Btn"
        Me.Google_Translate_All_Btn.Size = New System.Drawing.Size(44, 24)
        Me.Google_Translate_All_Btn.TabIndex = 48
        Me.Google_Translate_All_Btn.UseVisualStyleBackColor = true
        '
        'Google_translate_btn
        '
        Me.Google_translate_btn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Google_translate_btn.BackgroundImage = CType(resources.GetObject("Google_translate_btn.BackgroundImage"),System.Drawing.Image)
        Me.Google_translate_btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Google_translate_btn.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Google_translate_btn.ImageKey = "(none)"
        Me.Google_translate_btn.Location = New System.Drawing.Point(371, 52)
        Me.Google_translate_btn.Margin = New System.Windows.Forms.Padding(0)
        Me.Google_translate_btn.Name = "Google_translate_btn"
        Me.Google_translate_btn.Size = New System.Drawing.Size(44, 24)
        Me.Google_translate_btn.TabIndex = 47
        Me.Google_translate_btn.UseVisualStyleBackColor = true
        '
        'Trns_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Notebook_paper_01
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(810, 237)
        Me.Controls.Add(Me.Google_Translate_All_Btn)
        Me.Controls.Add(Me.Google_translate_btn)
        Me.Controls.Add(Me.Bing_Translate_All_Btn)
        Me.Controls.Add(Me.Languages_btn)
        Me.Controls.Add(Me.Bing_Translator_Btn)
        Me.Controls.Add(Me.Source_Box_Text_Dir_Left_Btn)
        Me.Controls.Add(Me.Source_Box_Text_Dir_Right_Btn)
        Me.Controls.Add(Me.Target_Box_Text_Dir_Left_Btn)
        Me.Controls.Add(Me.Target_Box_Text_Dir_Right_Btn)
        Me.Controls.Add(Me.Btn_Description_Percentage)
        Me.Controls.Add(Me.Radio_Buttons_Table)
        Me.Controls.Add(Me.Chng_Trgt_Box_Font_Btn)
        Me.Controls.Add(Me.Chng_Src_Box_Font_Btn)
        Me.Controls.Add(Me.Btn_Description)
        Me.Controls.Add(Me.Table3)
        Me.Controls.Add(Me.Table2)
        Me.Controls.Add(Me.Next_Btn)
        Me.Controls.Add(Me.Previous_Btn)
        Me.Controls.Add(Me.Table1)
        Me.Controls.Add(Me.Target_Box)
        Me.Controls.Add(Me.Source_Box)
        Me.Font = New System.Drawing.Font("Tahoma", 10!)
        Me.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Trns_Form"
        Me.RightToLeftLayout = true
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HandyTranslator"
        Me.TopMost = true
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.Table2.ResumeLayout(false)
        Me.Table2.PerformLayout
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.Table3.ResumeLayout(false)
        Me.Table3.PerformLayout
        Me.Radio_Buttons_Table.ResumeLayout(false)
        Me.Radio_Buttons_Table.PerformLayout
        CType(Me.Or_PictureBox,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
