<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Open_Glossary_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Open_Glossary_Form))
        Me.Right_Seg_Box_Label = New System.Windows.Forms.Label()
        Me.Left_Seg_Box_Label = New System.Windows.Forms.Label()
        Me.OK_Btn = New System.Windows.Forms.Button()
        Me.Glossary_Display_Box = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Chng_Dir_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Right_Seg_Box_Label
        '
        Me.Right_Seg_Box_Label.AutoSize = True
        Me.Right_Seg_Box_Label.BackColor = System.Drawing.Color.Transparent
        Me.Right_Seg_Box_Label.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Right_Seg_Box_Label.Location = New System.Drawing.Point(422, 9)
        Me.Right_Seg_Box_Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Right_Seg_Box_Label.Name = "Right_Seg_Box_Label"
        Me.Right_Seg_Box_Label.Size = New System.Drawing.Size(58, 21)
        Me.Right_Seg_Box_Label.TabIndex = 30
        Me.Right_Seg_Box_Label.Text = "Target"
        '
        'Left_Seg_Box_Label
        '
        Me.Left_Seg_Box_Label.AutoSize = True
        Me.Left_Seg_Box_Label.BackColor = System.Drawing.Color.Transparent
        Me.Left_Seg_Box_Label.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Left_Seg_Box_Label.Location = New System.Drawing.Point(109, 9)
        Me.Left_Seg_Box_Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Left_Seg_Box_Label.Name = "Left_Seg_Box_Label"
        Me.Left_Seg_Box_Label.Size = New System.Drawing.Size(61, 21)
        Me.Left_Seg_Box_Label.TabIndex = 29
        Me.Left_Seg_Box_Label.Text = "Source"
        '
        'OK_Btn
        '
        Me.OK_Btn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Btn.Location = New System.Drawing.Point(492, 210)
        Me.OK_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OK_Btn.Name = "OK_Btn"
        Me.OK_Btn.Size = New System.Drawing.Size(65, 24)
        Me.OK_Btn.TabIndex = 28
        Me.OK_Btn.Text = "OK"
        Me.OK_Btn.UseVisualStyleBackColor = True
        '
        'Glossary_Display_Box
        '
        Me.Glossary_Display_Box.Location = New System.Drawing.Point(12, 29)
        Me.Glossary_Display_Box.Name = "Glossary_Display_Box"
        Me.Glossary_Display_Box.Size = New System.Drawing.Size(558, 170)
        Me.Glossary_Display_Box.TabIndex = 32
        Me.Glossary_Display_Box.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 206)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "(This form shows only  the"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "first 200 entries in the glossary)"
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
        Me.Chng_Dir_Btn.Location = New System.Drawing.Point(193, 205)
        Me.Chng_Dir_Btn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Chng_Dir_Btn.Name = "Chng_Dir_Btn"
        Me.Chng_Dir_Btn.Size = New System.Drawing.Size(173, 32)
        Me.Chng_Dir_Btn.TabIndex = 31
        Me.Chng_Dir_Btn.Text = "Change          Direction"
        Me.Chng_Dir_Btn.UseVisualStyleBackColor = False
        '
        'Open_Glossary_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 242)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Glossary_Display_Box)
        Me.Controls.Add(Me.Chng_Dir_Btn)
        Me.Controls.Add(Me.Right_Seg_Box_Label)
        Me.Controls.Add(Me.Left_Seg_Box_Label)
        Me.Controls.Add(Me.OK_Btn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Open_Glossary_Form"
        Me.Text = "HandyTranslator - Opening a Glossary"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chng_Dir_Btn As System.Windows.Forms.Button
    Friend WithEvents Right_Seg_Box_Label As System.Windows.Forms.Label
    Friend WithEvents Left_Seg_Box_Label As System.Windows.Forms.Label
    Friend WithEvents OK_Btn As System.Windows.Forms.Button
    Friend WithEvents Glossary_Display_Box As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
