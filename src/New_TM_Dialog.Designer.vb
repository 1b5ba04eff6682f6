<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class New_TM_Dialog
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
        Me.New_TM_Text_Box = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'New_TM_Text_Box
        '
        Me.New_TM_Text_Box.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.New_TM_Text_Box.Location = New System.Drawing.Point(12, 22)
        Me.New_TM_Text_Box.Name = "New_TM_Text_Box"
        Me.New_TM_Text_Box.Size = New System.Drawing.Size(659, 20)
        Me.New_TM_Text_Box.TabIndex = 0
        '
        'New_TM_Dialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 54)
        Me.ControlBox = False
        Me.Controls.Add(Me.New_TM_Text_Box)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "New_TM_Dialog"
        Me.Text = "Enter a name for the new Translation Memory (TM) and click 'Enter'"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents New_TM_Text_Box As System.Windows.Forms.TextBox
End Class
