<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PastServices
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
        Me.btnShowMisc = New System.Windows.Forms.Button()
        Me.btnShowWT = New System.Windows.Forms.Button()
        Me.btnShowMech = New System.Windows.Forms.Button()
        Me.lstServiceWT = New System.Windows.Forms.ListBox()
        Me.btnClearWT = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lstServiceMisc = New System.Windows.Forms.ListBox()
        Me.lstServiceMech = New System.Windows.Forms.ListBox()
        Me.btnClearMiscellaneous = New System.Windows.Forms.Button()
        Me.btnClearMechanical = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnShowMisc
        '
        Me.btnShowMisc.Location = New System.Drawing.Point(198, 261)
        Me.btnShowMisc.Name = "btnShowMisc"
        Me.btnShowMisc.Size = New System.Drawing.Size(114, 23)
        Me.btnShowMisc.TabIndex = 0
        Me.btnShowMisc.Text = "Show Miscellaneous"
        Me.btnShowMisc.UseVisualStyleBackColor = True
        '
        'btnShowWT
        '
        Me.btnShowWT.Location = New System.Drawing.Point(198, 36)
        Me.btnShowWT.Name = "btnShowWT"
        Me.btnShowWT.Size = New System.Drawing.Size(107, 23)
        Me.btnShowWT.TabIndex = 1
        Me.btnShowWT.Text = "Show Wear &&Tear"
        Me.btnShowWT.UseVisualStyleBackColor = True
        '
        'btnShowMech
        '
        Me.btnShowMech.Location = New System.Drawing.Point(198, 481)
        Me.btnShowMech.Name = "btnShowMech"
        Me.btnShowMech.Size = New System.Drawing.Size(113, 23)
        Me.btnShowMech.TabIndex = 2
        Me.btnShowMech.Text = "Show Mechanical"
        Me.btnShowMech.UseVisualStyleBackColor = True
        '
        'lstServiceWT
        '
        Me.lstServiceWT.FormattingEnabled = True
        Me.lstServiceWT.Location = New System.Drawing.Point(25, 65)
        Me.lstServiceWT.Name = "lstServiceWT"
        Me.lstServiceWT.Size = New System.Drawing.Size(932, 147)
        Me.lstServiceWT.TabIndex = 3
        '
        'btnClearWT
        '
        Me.btnClearWT.Location = New System.Drawing.Point(645, 36)
        Me.btnClearWT.Name = "btnClearWT"
        Me.btnClearWT.Size = New System.Drawing.Size(113, 23)
        Me.btnClearWT.TabIndex = 4
        Me.btnClearWT.Text = "Clear Wear && Tear"
        Me.btnClearWT.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(418, 673)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(106, 23)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lstServiceMisc
        '
        Me.lstServiceMisc.FormattingEnabled = True
        Me.lstServiceMisc.Location = New System.Drawing.Point(25, 290)
        Me.lstServiceMisc.Name = "lstServiceMisc"
        Me.lstServiceMisc.Size = New System.Drawing.Size(932, 147)
        Me.lstServiceMisc.TabIndex = 6
        '
        'lstServiceMech
        '
        Me.lstServiceMech.FormattingEnabled = True
        Me.lstServiceMech.Location = New System.Drawing.Point(25, 510)
        Me.lstServiceMech.Name = "lstServiceMech"
        Me.lstServiceMech.Size = New System.Drawing.Size(932, 147)
        Me.lstServiceMech.TabIndex = 7
        '
        'btnClearMiscellaneous
        '
        Me.btnClearMiscellaneous.Location = New System.Drawing.Point(645, 261)
        Me.btnClearMiscellaneous.Name = "btnClearMiscellaneous"
        Me.btnClearMiscellaneous.Size = New System.Drawing.Size(113, 23)
        Me.btnClearMiscellaneous.TabIndex = 8
        Me.btnClearMiscellaneous.Text = "Clear Miscellaneous"
        Me.btnClearMiscellaneous.UseVisualStyleBackColor = True
        '
        'btnClearMechanical
        '
        Me.btnClearMechanical.Location = New System.Drawing.Point(660, 481)
        Me.btnClearMechanical.Name = "btnClearMechanical"
        Me.btnClearMechanical.Size = New System.Drawing.Size(98, 23)
        Me.btnClearMechanical.TabIndex = 9
        Me.btnClearMechanical.Text = "Clear Mechanical"
        Me.btnClearMechanical.UseVisualStyleBackColor = True
        '
        'PastServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 746)
        Me.Controls.Add(Me.btnClearMechanical)
        Me.Controls.Add(Me.btnClearMiscellaneous)
        Me.Controls.Add(Me.lstServiceMech)
        Me.Controls.Add(Me.lstServiceMisc)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnClearWT)
        Me.Controls.Add(Me.lstServiceWT)
        Me.Controls.Add(Me.btnShowMech)
        Me.Controls.Add(Me.btnShowWT)
        Me.Controls.Add(Me.btnShowMisc)
        Me.Name = "PastServices"
        Me.Text = "Past Services"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnShowMisc As System.Windows.Forms.Button
    Friend WithEvents btnShowWT As System.Windows.Forms.Button
    Friend WithEvents btnShowMech As System.Windows.Forms.Button
    Friend WithEvents lstServiceWT As System.Windows.Forms.ListBox
    Friend WithEvents btnClearWT As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lstServiceMech As System.Windows.Forms.ListBox
    Friend WithEvents btnClearMiscellaneous As System.Windows.Forms.Button
    Friend WithEvents btnClearMechanical As System.Windows.Forms.Button
    Friend WithEvents lstServiceMisc As System.Windows.Forms.ListBox
End Class
