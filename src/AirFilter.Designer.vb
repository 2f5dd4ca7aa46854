<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AirFilter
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCurrentMiles = New System.Windows.Forms.TextBox()
        Me.lblMiles = New System.Windows.Forms.Label()
        Me.lblLastDateFilterChanged = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTotalAFChangeYR = New System.Windows.Forms.ComboBox()
        Me.lblTotalYrsAFChanged = New System.Windows.Forms.Label()
        Me.lblCarModel = New System.Windows.Forms.Label()
        Me.btnChangingAFNow = New System.Windows.Forms.Button()
        Me.txtDateAirFilterChanged = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(43, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(282, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "AIR FILTER MAINTENANCE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Current Milage:"
        '
        'txtCurrentMiles
        '
        Me.txtCurrentMiles.Location = New System.Drawing.Point(95, 157)
        Me.txtCurrentMiles.Name = "txtCurrentMiles"
        Me.txtCurrentMiles.Size = New System.Drawing.Size(100, 20)
        Me.txtCurrentMiles.TabIndex = 8
        '
        'lblMiles
        '
        Me.lblMiles.AutoSize = True
        Me.lblMiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiles.Location = New System.Drawing.Point(97, 97)
        Me.lblMiles.Name = "lblMiles"
        Me.lblMiles.Size = New System.Drawing.Size(0, 18)
        Me.lblMiles.TabIndex = 4
        '
        'lblLastDateFilterChanged
        '
        Me.lblLastDateFilterChanged.AutoSize = True
        Me.lblLastDateFilterChanged.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastDateFilterChanged.Location = New System.Drawing.Point(156, 115)
        Me.lblLastDateFilterChanged.Name = "lblLastDateFilterChanged"
        Me.lblLastDateFilterChanged.Size = New System.Drawing.Size(0, 16)
        Me.lblLastDateFilterChanged.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(72, 328)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 26)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Number of times your" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "filter has been changed in:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboTotalAFChangeYR
        '
        Me.cboTotalAFChangeYR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTotalAFChangeYR.FormattingEnabled = True
        Me.cboTotalAFChangeYR.Items.AddRange(New Object() {"All Years"})
        Me.cboTotalAFChangeYR.Location = New System.Drawing.Point(210, 333)
        Me.cboTotalAFChangeYR.Name = "cboTotalAFChangeYR"
        Me.cboTotalAFChangeYR.Size = New System.Drawing.Size(105, 21)
        Me.cboTotalAFChangeYR.TabIndex = 16
        '
        'lblTotalYrsAFChanged
        '
        Me.lblTotalYrsAFChanged.AutoSize = True
        Me.lblTotalYrsAFChanged.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalYrsAFChanged.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalYrsAFChanged.Location = New System.Drawing.Point(48, 399)
        Me.lblTotalYrsAFChanged.Name = "lblTotalYrsAFChanged"
        Me.lblTotalYrsAFChanged.Size = New System.Drawing.Size(2, 18)
        Me.lblTotalYrsAFChanged.TabIndex = 18
        '
        'lblCarModel
        '
        Me.lblCarModel.AutoSize = True
        Me.lblCarModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarModel.Location = New System.Drawing.Point(66, 34)
        Me.lblCarModel.Name = "lblCarModel"
        Me.lblCarModel.Size = New System.Drawing.Size(201, 25)
        Me.lblCarModel.TabIndex = 1
        Me.lblCarModel.Text = "CAR MODEL HERE"
        Me.lblCarModel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChangingAFNow
        '
        Me.btnChangingAFNow.Location = New System.Drawing.Point(106, 248)
        Me.btnChangingAFNow.Name = "btnChangingAFNow"
        Me.btnChangingAFNow.Size = New System.Drawing.Size(161, 49)
        Me.btnChangingAFNow.TabIndex = 13
        Me.btnChangingAFNow.Text = "SUBMIT AIR FILTER CHANGED DATE"
        Me.btnChangingAFNow.UseVisualStyleBackColor = True
        '
        'txtDateAirFilterChanged
        '
        Me.txtDateAirFilterChanged.Location = New System.Drawing.Point(286, 157)
        Me.txtDateAirFilterChanged.Name = "txtDateAirFilterChanged"
        Me.txtDateAirFilterChanged.Size = New System.Drawing.Size(100, 20)
        Me.txtDateAirFilterChanged.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(207, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Date Changed:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Location = New System.Drawing.Point(184, 69)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(2, 15)
        Me.lblDate.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(103, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Today's Date:"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(159, 466)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(283, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "(EX: MM/DD/YYYY)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(92, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 26)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Do Not Enter Commas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(EX: 99999)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(207, 357)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 26)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "PRESS TAB AFTER " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELECTING YEAR"
        '
        'AirFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 526)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtDateAirFilterChanged)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnChangingAFNow)
        Me.Controls.Add(Me.lblCarModel)
        Me.Controls.Add(Me.lblTotalYrsAFChanged)
        Me.Controls.Add(Me.cboTotalAFChangeYR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLastDateFilterChanged)
        Me.Controls.Add(Me.lblMiles)
        Me.Controls.Add(Me.txtCurrentMiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AirFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Air Filter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCurrentMiles As System.Windows.Forms.TextBox
    Friend WithEvents lblMiles As System.Windows.Forms.Label
    Friend WithEvents lblLastDateFilterChanged As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTotalAFChangeYR As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotalYrsAFChanged As System.Windows.Forms.Label
    Friend WithEvents lblCarModel As System.Windows.Forms.Label
    Friend WithEvents btnChangingAFNow As System.Windows.Forms.Button
    Friend WithEvents txtDateAirFilterChanged As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
