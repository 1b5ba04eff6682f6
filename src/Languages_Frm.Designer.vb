<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Languages_Frm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Languages_Frm))
        Me.Accept_Btn = New System.Windows.Forms.Button()
        Me.New_Source_Language = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.New_Target_Language = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Accept_Btn
        '
        Me.Accept_Btn.Location = New System.Drawing.Point(189, 351)
        Me.Accept_Btn.Name = "Accept_Btn"
        Me.Accept_Btn.Size = New System.Drawing.Size(60, 23)
        Me.Accept_Btn.TabIndex = 1
        Me.Accept_Btn.Text = "Accept"
        Me.Accept_Btn.UseVisualStyleBackColor = True
        '
        'New_Source_Language
        '
        Me.New_Source_Language.Location = New System.Drawing.Point(276, 332)
        Me.New_Source_Language.Name = "New_Source_Language"
        Me.New_Source_Language.Size = New System.Drawing.Size(28, 20)
        Me.New_Source_Language.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 334)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Source Language (Language to translate from):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(312, 334)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Target Language (Language to translate to):"
        '
        'New_Target_Language
        '
        Me.New_Target_Language.Location = New System.Drawing.Point(560, 332)
        Me.New_Target_Language.Name = "New_Target_Language"
        Me.New_Target_Language.Size = New System.Drawing.Size(28, 20)
        Me.New_Target_Language.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(9, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(295, 317)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Cancel_Btn
        '
        Me.Cancel_Btn.Location = New System.Drawing.Point(347, 351)
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.Size = New System.Drawing.Size(60, 23)
        Me.Cancel_Btn.TabIndex = 6
        Me.Cancel_Btn.Text = "Cancel"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'Languages_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 375)
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.New_Target_Language)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.New_Source_Language)
        Me.Controls.Add(Me.Accept_Btn)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Languages_Frm"
        Me.Text = " Languages for machine translation"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Accept_Btn As System.Windows.Forms.Button
    Friend WithEvents New_Source_Language As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents New_Target_Language As System.Windows.Forms.TextBox
    Friend WithEvents Cancel_Btn As System.Windows.Forms.Button
End Class
