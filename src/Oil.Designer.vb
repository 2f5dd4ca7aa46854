<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Oil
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
        Me.lblTotalYrsOilChanged = New System.Windows.Forms.Label()
        Me.cboTotalOilChangeYR = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLastDateOilChanged = New System.Windows.Forms.Label()
        Me.lblMiles = New System.Windows.Forms.Label()
        Me.txtCurrentMiles = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCarModel = New System.Windows.Forms.Label()
        Me.btnChangingOilNow = New System.Windows.Forms.Button()
        Me.txtDateOilChanged = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(83, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(203, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "OIL MAINTENANCE"
        '
        'lblTotalYrsOilChanged
        '
        Me.lblTotalYrsOilChanged.AutoSize = True
        Me.lblTotalYrsOilChanged.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalYrsOilChanged.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalYrsOilChanged.Location = New System.Drawing.Point(44, 428)
        Me.lblTotalYrsOilChanged.Name = "lblTotalYrsOilChanged"
        Me.lblTotalYrsOilChanged.Size = New System.Drawing.Size(2, 18)
        Me.lblTotalYrsOilChanged.TabIndex = 18
        '
        'cboTotalOilChangeYR
        '
        Me.cboTotalOilChangeYR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTotalOilChangeYR.FormattingEnabled = True
        Me.cboTotalOilChangeYR.Items.AddRange(New Object() {"All Years"})
        Me.cboTotalOilChangeYR.Location = New System.Drawing.Point(202, 342)
        Me.cboTotalOilChangeYR.Name = "cboTotalOilChangeYR"
        Me.cboTotalOilChangeYR.Size = New System.Drawing.Size(121, 21)
        Me.cboTotalOilChangeYR.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 337)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 26)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Number of times your" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "oil has been changed in:"
        '
        'lblLastDateOilChanged
        '
        Me.lblLastDateOilChanged.AutoSize = True
        Me.lblLastDateOilChanged.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLastDateOilChanged.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastDateOilChanged.Location = New System.Drawing.Point(186, 121)
        Me.lblLastDateOilChanged.Name = "lblLastDateOilChanged"
        Me.lblLastDateOilChanged.Size = New System.Drawing.Size(2, 18)
        Me.lblLastDateOilChanged.TabIndex = 5
        '
        'lblMiles
        '
        Me.lblMiles.AutoSize = True
        Me.lblMiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiles.Location = New System.Drawing.Point(111, 99)
        Me.lblMiles.Name = "lblMiles"
        Me.lblMiles.Size = New System.Drawing.Size(0, 18)
        Me.lblMiles.TabIndex = 4
        '
        'txtCurrentMiles
        '
        Me.txtCurrentMiles.Location = New System.Drawing.Point(88, 169)
        Me.txtCurrentMiles.Name = "txtCurrentMiles"
        Me.txtCurrentMiles.Size = New System.Drawing.Size(100, 20)
        Me.txtCurrentMiles.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Current Milage:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(199, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Date Changed:"
        '
        'lblCarModel
        '
        Me.lblCarModel.AutoSize = True
        Me.lblCarModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarModel.Location = New System.Drawing.Point(63, 34)
        Me.lblCarModel.Name = "lblCarModel"
        Me.lblCarModel.Size = New System.Drawing.Size(201, 25)
        Me.lblCarModel.TabIndex = 1
        Me.lblCarModel.Text = "CAR MODEL HERE"
        '
        'btnChangingOilNow
        '
        Me.btnChangingOilNow.Location = New System.Drawing.Point(114, 249)
        Me.btnChangingOilNow.Name = "btnChangingOilNow"
        Me.btnChangingOilNow.Size = New System.Drawing.Size(164, 49)
        Me.btnChangingOilNow.TabIndex = 13
        Me.btnChangingOilNow.Text = "SUBMIT OIL CHANGED DATE"
        Me.btnChangingOilNow.UseVisualStyleBackColor = True
        '
        'txtDateOilChanged
        '
        Me.txtDateOilChanged.Location = New System.Drawing.Point(281, 169)
        Me.txtDateOilChanged.Name = "txtDateOilChanged"
        Me.txtDateOilChanged.Size = New System.Drawing.Size(100, 20)
        Me.txtDateOilChanged.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(140, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Today's Date:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Location = New System.Drawing.Point(219, 68)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(2, 15)
        Me.lblDate.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(146, 484)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(85, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 26)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Do Not Enter Commas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(EX: 99999)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(278, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "(EX: MM/DD/YYYY)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(199, 366)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 26)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "PRESS TAB AFTER " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELECTING YEAR"
        '
        'Oil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 539)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDateOilChanged)
        Me.Controls.Add(Me.btnChangingOilNow)
        Me.Controls.Add(Me.lblCarModel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTotalYrsOilChanged)
        Me.Controls.Add(Me.cboTotalOilChangeYR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLastDateOilChanged)
        Me.Controls.Add(Me.lblMiles)
        Me.Controls.Add(Me.txtCurrentMiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Oil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oil"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTotalYrsOilChanged As System.Windows.Forms.Label
    Friend WithEvents cboTotalOilChangeYR As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLastDateOilChanged As System.Windows.Forms.Label
    Friend WithEvents lblMiles As System.Windows.Forms.Label
    Friend WithEvents txtCurrentMiles As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCarModel As System.Windows.Forms.Label
    Friend WithEvents btnChangingOilNow As System.Windows.Forms.Button
    Friend WithEvents txtDateOilChanged As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
