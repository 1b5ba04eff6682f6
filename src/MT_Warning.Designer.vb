<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MT_Warning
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MT_Warning))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Do_Not_Show_Again_RadBtn = New System.Windows.Forms.RadioButton()
        Me.OK_Btn = New System.Windows.Forms.Button()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 169)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(183, 191)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(186, 19)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "(This button always hidden )"
        Me.RadioButton1.UseCompatibleTextRendering = True
        Me.RadioButton1.UseVisualStyleBackColor = False
        Me.RadioButton1.Visible = False
        '
        'Do_Not_Show_Again_RadBtn
        '
        Me.Do_Not_Show_Again_RadBtn.AutoSize = True
        Me.Do_Not_Show_Again_RadBtn.BackColor = System.Drawing.Color.Transparent
        Me.Do_Not_Show_Again_RadBtn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Do_Not_Show_Again_RadBtn.Location = New System.Drawing.Point(192, 216)
        Me.Do_Not_Show_Again_RadBtn.Name = "Do_Not_Show_Again_RadBtn"
        Me.Do_Not_Show_Again_RadBtn.Size = New System.Drawing.Size(186, 19)
        Me.Do_Not_Show_Again_RadBtn.TabIndex = 4
        Me.Do_Not_Show_Again_RadBtn.Text = "Do not show this form again "
        Me.Do_Not_Show_Again_RadBtn.UseCompatibleTextRendering = True
        Me.Do_Not_Show_Again_RadBtn.UseVisualStyleBackColor = False
        '
        'OK_Btn
        '
        Me.OK_Btn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Btn.Location = New System.Drawing.Point(31, 200)
        Me.OK_Btn.Name = "OK_Btn"
        Me.OK_Btn.Size = New System.Drawing.Size(132, 24)
        Me.OK_Btn.TabIndex = 6
        Me.OK_Btn.Text = "OK"
        Me.OK_Btn.UseVisualStyleBackColor = True
        '
        'Cancel_Btn
        '
        Me.Cancel_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Btn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Btn.Location = New System.Drawing.Point(31, 227)
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.Size = New System.Drawing.Size(132, 24)
        Me.Cancel_Btn.TabIndex = 7
        Me.Cancel_Btn.Text = "Cancel"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'MT_Warning
        '
        Me.AcceptButton = Me.OK_Btn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Btn
        Me.ClientSize = New System.Drawing.Size(396, 262)
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.OK_Btn)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Do_Not_Show_Again_RadBtn)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MT_Warning"
        Me.Text = "Warning!"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents Do_Not_Show_Again_RadBtn As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Btn As System.Windows.Forms.Button
    Friend WithEvents Cancel_Btn As System.Windows.Forms.Button
End Class
