<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Search_Form))
        Me.New_Search_Btn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Search_TextBox = New System.Windows.Forms.TextBox()
        Me.Results_Label = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Glossary_Results_Box = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Corpus_Search_Btn = New System.Windows.Forms.Button()
        Me.Internet_Search_Btn = New System.Windows.Forms.Button()
        Me.Glossary_Search_Counter = New System.Windows.Forms.Label()
        Me.More_TM_Results_Btn = New System.Windows.Forms.Button()
        Me.More_Glossary_Results_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'New_Search_Btn
        '
        Me.New_Search_Btn.Location = New System.Drawing.Point(585, 282)
        Me.New_Search_Btn.Name = "New_Search_Btn"
        Me.New_Search_Btn.Size = New System.Drawing.Size(74, 23)
        Me.New_Search_Btn.TabIndex = 1
        Me.New_Search_Btn.Text = "New Search"
        Me.New_Search_Btn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 287)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Searching for:"
        '
        'Search_TextBox
        '
        Me.Search_TextBox.Location = New System.Drawing.Point(108, 283)
        Me.Search_TextBox.Name = "Search_TextBox"
        Me.Search_TextBox.Size = New System.Drawing.Size(471, 20)
        Me.Search_TextBox.TabIndex = 5
        '
        'Results_Label
        '
        Me.Results_Label.Location = New System.Drawing.Point(22, 24)
        Me.Results_Label.Name = "Results_Label"
        Me.Results_Label.ReadOnly = True
        Me.Results_Label.Size = New System.Drawing.Size(637, 246)
        Me.Results_Label.TabIndex = 8
        Me.Results_Label.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Results in TM"
        '
        'Glossary_Results_Box
        '
        Me.Glossary_Results_Box.Location = New System.Drawing.Point(40, 336)
        Me.Glossary_Results_Box.Name = "Glossary_Results_Box"
        Me.Glossary_Results_Box.ReadOnly = True
        Me.Glossary_Results_Box.Size = New System.Drawing.Size(447, 146)
        Me.Glossary_Results_Box.TabIndex = 10
        Me.Glossary_Results_Box.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Results in Glossary: "
        '
        'Corpus_Search_Btn
        '
        Me.Corpus_Search_Btn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Corpus_Search_Btn.Location = New System.Drawing.Point(525, 348)
        Me.Corpus_Search_Btn.Name = "Corpus_Search_Btn"
        Me.Corpus_Search_Btn.Size = New System.Drawing.Size(123, 41)
        Me.Corpus_Search_Btn.TabIndex = 12
        Me.Corpus_Search_Btn.Text = "Corpus Search"
        Me.Corpus_Search_Btn.UseVisualStyleBackColor = True
        '
        'Internet_Search_Btn
        '
        Me.Internet_Search_Btn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Internet_Search_Btn.Location = New System.Drawing.Point(525, 416)
        Me.Internet_Search_Btn.Name = "Internet_Search_Btn"
        Me.Internet_Search_Btn.Size = New System.Drawing.Size(123, 41)
        Me.Internet_Search_Btn.TabIndex = 13
        Me.Internet_Search_Btn.Text = "Internet Search"
        Me.Internet_Search_Btn.UseVisualStyleBackColor = True
        '
        'Glossary_Search_Counter
        '
        Me.Glossary_Search_Counter.AutoSize = True
        Me.Glossary_Search_Counter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Glossary_Search_Counter.Location = New System.Drawing.Point(252, 402)
        Me.Glossary_Search_Counter.Name = "Glossary_Search_Counter"
        Me.Glossary_Search_Counter.Size = New System.Drawing.Size(47, 14)
        Me.Glossary_Search_Counter.TabIndex = 14
        Me.Glossary_Search_Counter.Text = "Label4"
        Me.Glossary_Search_Counter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'More_TM_Results_Btn
        '
        Me.More_TM_Results_Btn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.More_TM_Results_Btn.Location = New System.Drawing.Point(659, 236)
        Me.More_TM_Results_Btn.Name = "More_TM_Results_Btn"
        Me.More_TM_Results_Btn.Size = New System.Drawing.Size(33, 34)
        Me.More_TM_Results_Btn.TabIndex = 15
        Me.More_TM_Results_Btn.Text = ">>"
        Me.More_TM_Results_Btn.UseVisualStyleBackColor = True
        '
        'More_Glossary_Results_Btn
        '
        Me.More_Glossary_Results_Btn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.More_Glossary_Results_Btn.Location = New System.Drawing.Point(455, 486)
        Me.More_Glossary_Results_Btn.Name = "More_Glossary_Results_Btn"
        Me.More_Glossary_Results_Btn.Size = New System.Drawing.Size(33, 28)
        Me.More_Glossary_Results_Btn.TabIndex = 16
        Me.More_Glossary_Results_Btn.Text = ">>"
        Me.More_Glossary_Results_Btn.UseVisualStyleBackColor = True
        '
        'Search_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(694, 514)
        Me.Controls.Add(Me.More_Glossary_Results_Btn)
        Me.Controls.Add(Me.More_TM_Results_Btn)
        Me.Controls.Add(Me.Glossary_Search_Counter)
        Me.Controls.Add(Me.Internet_Search_Btn)
        Me.Controls.Add(Me.Corpus_Search_Btn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Glossary_Results_Box)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Results_Label)
        Me.Controls.Add(Me.Search_TextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.New_Search_Btn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Search_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HandyTranslator - Search Results"
        Me.TransparencyKey = System.Drawing.Color.LemonChiffon
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents New_Search_Btn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Search_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Results_Label As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Glossary_Results_Box As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Corpus_Search_Btn As System.Windows.Forms.Button
    Friend WithEvents Internet_Search_Btn As System.Windows.Forms.Button
    Friend WithEvents Glossary_Search_Counter As System.Windows.Forms.Label
    Friend WithEvents More_TM_Results_Btn As System.Windows.Forms.Button
    Friend WithEvents More_Glossary_Results_Btn As System.Windows.Forms.Button
End Class
