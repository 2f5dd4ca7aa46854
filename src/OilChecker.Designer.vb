<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OilChecker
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
        Me.radFull = New System.Windows.Forms.RadioButton()
        Me.radHalf = New System.Windows.Forms.RadioButton()
        Me.radAdd = New System.Windows.Forms.RadioButton()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 51)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Thanks For Checking Your Oil Today!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please Indicate Your O" & _
    "il Level Below:"
        '
        'radFull
        '
        Me.radFull.AutoSize = True
        Me.radFull.Location = New System.Drawing.Point(12, 95)
        Me.radFull.Name = "radFull"
        Me.radFull.Size = New System.Drawing.Size(41, 17)
        Me.radFull.TabIndex = 1
        Me.radFull.TabStop = True
        Me.radFull.Text = "Full"
        Me.radFull.UseVisualStyleBackColor = True
        '
        'radHalf
        '
        Me.radHalf.AutoSize = True
        Me.radHalf.Location = New System.Drawing.Point(77, 95)
        Me.radHalf.Name = "radHalf"
        Me.radHalf.Size = New System.Drawing.Size(63, 17)
        Me.radHalf.TabIndex = 2
        Me.radHalf.TabStop = True
        Me.radHalf.Text = "Half Full"
        Me.radHalf.UseVisualStyleBackColor = True
        '
        'radAdd
        '
        Me.radAdd.AutoSize = True
        Me.radAdd.Location = New System.Drawing.Point(155, 95)
        Me.radAdd.Name = "radAdd"
        Me.radAdd.Size = New System.Drawing.Size(112, 17)
        Me.radAdd.TabIndex = 3
        Me.radAdd.TabStop = True
        Me.radAdd.Text = "Add A Quart (Low)"
        Me.radAdd.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(27, 154)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 4
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(165, 154)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'OilChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 201)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.radAdd)
        Me.Controls.Add(Me.radHalf)
        Me.Controls.Add(Me.radFull)
        Me.Controls.Add(Me.Label1)
        Me.Name = "OilChecker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OilChecker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radFull As System.Windows.Forms.RadioButton
    Friend WithEvents radHalf As System.Windows.Forms.RadioButton
    Friend WithEvents radAdd As System.Windows.Forms.RadioButton
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
