<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Info_Waver_Form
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Do_Not_Show_Again_ChkBox = New System.Windows.Forms.CheckBox()
        Me.Start_Btn = New System.Windows.Forms.Button()
        Me.Exit_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(27, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 200)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "HandyTranslator keeps a translation memory (TM) and a glossary, searches them, imports TMX files and aligned documents, and helps you translate MS Word documents sentence by sentence." & _
            vbCrLf & vbCrLf & "This program is provided as is, without warranty of any kind. You use it at your own risk, and you remain responsible for your translations and for keeping copies of your documents and TMs." & _
            vbCrLf & vbCrLf & "Machine translations come from an outside website. They are a machine's drafts: check and correct them before you use them." & _
            vbCrLf & vbCrLf & "Click 'Start' to accept these terms and start the program, or 'Exit' to leave."
        '
        'Do_Not_Show_Again_ChkBox
        '
        Me.Do_Not_Show_Again_ChkBox.AutoSize = True
        Me.Do_Not_Show_Again_ChkBox.BackColor = System.Drawing.Color.Transparent
        Me.Do_Not_Show_Again_ChkBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Do_Not_Show_Again_ChkBox.Location = New System.Drawing.Point(192, 229)
        Me.Do_Not_Show_Again_ChkBox.Name = "Do_Not_Show_Again_ChkBox"
        Me.Do_Not_Show_Again_ChkBox.Size = New System.Drawing.Size(186, 19)
        Me.Do_Not_Show_Again_ChkBox.TabIndex = 3
        Me.Do_Not_Show_Again_ChkBox.Text = "Do not show this form again "
        Me.Do_Not_Show_Again_ChkBox.UseCompatibleTextRendering = True
        Me.Do_Not_Show_Again_ChkBox.UseVisualStyleBackColor = False
        '
        'Start_Btn
        '
        Me.Start_Btn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start_Btn.Location = New System.Drawing.Point(31, 213)
        Me.Start_Btn.Name = "Start_Btn"
        Me.Start_Btn.Size = New System.Drawing.Size(132, 24)
        Me.Start_Btn.TabIndex = 1
        Me.Start_Btn.Text = "Start"
        Me.Start_Btn.UseVisualStyleBackColor = True
        '
        'Exit_Btn
        '
        Me.Exit_Btn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Btn.Location = New System.Drawing.Point(31, 240)
        Me.Exit_Btn.Name = "Exit_Btn"
        Me.Exit_Btn.Size = New System.Drawing.Size(132, 24)
        Me.Exit_Btn.TabIndex = 2
        Me.Exit_Btn.Text = "Exit"
        Me.Exit_Btn.UseVisualStyleBackColor = True
        '
        'Info_Waver_Form
        '
        Me.AcceptButton = Me.Start_Btn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.Exit_Btn)
        Me.Controls.Add(Me.Start_Btn)
        Me.Controls.Add(Me.Do_Not_Show_Again_ChkBox)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Info_Waver_Form"
        Me.Text = "HandyTranslator - Information and waiver"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Do_Not_Show_Again_ChkBox As System.Windows.Forms.CheckBox
    Friend WithEvents Start_Btn As System.Windows.Forms.Button
    Friend WithEvents Exit_Btn As System.Windows.Forms.Button
End Class
