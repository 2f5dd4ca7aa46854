<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OtherServices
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
        Me.btnListService = New System.Windows.Forms.Button()
        Me.txtCurrentMiles = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCarModel = New System.Windows.Forms.Label()
        Me.txtDateServiced = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpMechanical = New System.Windows.Forms.GroupBox()
        Me.btnClearMech = New System.Windows.Forms.Button()
        Me.btnSelectAllMech = New System.Windows.Forms.Button()
        Me.txtOtherDescMech = New System.Windows.Forms.TextBox()
        Me.chkOtherMech = New System.Windows.Forms.CheckBox()
        Me.chkAltinator = New System.Windows.Forms.CheckBox()
        Me.chkTransmission = New System.Windows.Forms.CheckBox()
        Me.chkEngine = New System.Windows.Forms.CheckBox()
        Me.GrpMiscellaneous = New System.Windows.Forms.GroupBox()
        Me.btnClearMisc = New System.Windows.Forms.Button()
        Me.txtOtherDescMisc = New System.Windows.Forms.TextBox()
        Me.btnSelectAllMisc = New System.Windows.Forms.Button()
        Me.chkOtherMisc = New System.Windows.Forms.CheckBox()
        Me.chkFluid = New System.Windows.Forms.CheckBox()
        Me.chkBodyPaint = New System.Windows.Forms.CheckBox()
        Me.chkElectrical = New System.Windows.Forms.CheckBox()
        Me.chkWipers = New System.Windows.Forms.CheckBox()
        Me.GrpWearTear = New System.Windows.Forms.GroupBox()
        Me.btnClearWT = New System.Windows.Forms.Button()
        Me.btnSelectAllWT = New System.Windows.Forms.Button()
        Me.txtOtherDescWT = New System.Windows.Forms.TextBox()
        Me.chkOtherWT = New System.Windows.Forms.CheckBox()
        Me.chkRearTires = New System.Windows.Forms.CheckBox()
        Me.chkFrontTires = New System.Windows.Forms.CheckBox()
        Me.chkRearBrkPads = New System.Windows.Forms.CheckBox()
        Me.chkFrontBrkPads = New System.Windows.Forms.CheckBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpMechanical.SuspendLayout()
        Me.GrpMiscellaneous.SuspendLayout()
        Me.GrpWearTear.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnListService
        '
        Me.btnListService.Location = New System.Drawing.Point(109, 523)
        Me.btnListService.Name = "btnListService"
        Me.btnListService.Size = New System.Drawing.Size(129, 34)
        Me.btnListService.TabIndex = 12
        Me.btnListService.Text = "SHOW PAST SERVICES"
        Me.btnListService.UseVisualStyleBackColor = True
        '
        'txtCurrentMiles
        '
        Me.txtCurrentMiles.Location = New System.Drawing.Point(301, 97)
        Me.txtCurrentMiles.Name = "txtCurrentMiles"
        Me.txtCurrentMiles.Size = New System.Drawing.Size(100, 20)
        Me.txtCurrentMiles.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(205, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Current Milage:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(179, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "VEHICLE SERVICES"
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(271, 523)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(129, 34)
        Me.btnSubmit.TabIndex = 13
        Me.btnSubmit.Text = "SUBMIT"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 218)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Select Service Type:"
        '
        'lblCarModel
        '
        Me.lblCarModel.AutoSize = True
        Me.lblCarModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarModel.Location = New System.Drawing.Point(174, 30)
        Me.lblCarModel.Name = "lblCarModel"
        Me.lblCarModel.Size = New System.Drawing.Size(201, 25)
        Me.lblCarModel.TabIndex = 1
        Me.lblCarModel.Text = "CAR MODEL HERE"
        '
        'txtDateServiced
        '
        Me.txtDateServiced.Location = New System.Drawing.Point(300, 158)
        Me.txtDateServiced.Name = "txtDateServiced"
        Me.txtDateServiced.Size = New System.Drawing.Size(100, 20)
        Me.txtDateServiced.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(205, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Date Serviced:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Location = New System.Drawing.Point(328, 65)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(2, 15)
        Me.lblDate.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(233, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Today's Date:"
        '
        'grpMechanical
        '
        Me.grpMechanical.Controls.Add(Me.btnClearMech)
        Me.grpMechanical.Controls.Add(Me.btnSelectAllMech)
        Me.grpMechanical.Controls.Add(Me.txtOtherDescMech)
        Me.grpMechanical.Controls.Add(Me.chkOtherMech)
        Me.grpMechanical.Controls.Add(Me.chkAltinator)
        Me.grpMechanical.Controls.Add(Me.chkTransmission)
        Me.grpMechanical.Controls.Add(Me.chkEngine)
        Me.grpMechanical.Location = New System.Drawing.Point(401, 238)
        Me.grpMechanical.Name = "grpMechanical"
        Me.grpMechanical.Size = New System.Drawing.Size(208, 262)
        Me.grpMechanical.TabIndex = 11
        Me.grpMechanical.TabStop = False
        Me.grpMechanical.Text = "MECHANICAL"
        '
        'btnClearMech
        '
        Me.btnClearMech.Location = New System.Drawing.Point(63, 228)
        Me.btnClearMech.Name = "btnClearMech"
        Me.btnClearMech.Size = New System.Drawing.Size(75, 23)
        Me.btnClearMech.TabIndex = 7
        Me.btnClearMech.Text = "Clear"
        Me.btnClearMech.UseVisualStyleBackColor = True
        '
        'btnSelectAllMech
        '
        Me.btnSelectAllMech.Location = New System.Drawing.Point(63, 199)
        Me.btnSelectAllMech.Name = "btnSelectAllMech"
        Me.btnSelectAllMech.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAllMech.TabIndex = 6
        Me.btnSelectAllMech.Text = "Select All"
        Me.btnSelectAllMech.UseVisualStyleBackColor = True
        '
        'txtOtherDescMech
        '
        Me.txtOtherDescMech.Location = New System.Drawing.Point(42, 120)
        Me.txtOtherDescMech.Multiline = True
        Me.txtOtherDescMech.Name = "txtOtherDescMech"
        Me.txtOtherDescMech.Size = New System.Drawing.Size(124, 31)
        Me.txtOtherDescMech.TabIndex = 5
        '
        'chkOtherMech
        '
        Me.chkOtherMech.AutoSize = True
        Me.chkOtherMech.Location = New System.Drawing.Point(22, 97)
        Me.chkOtherMech.Name = "chkOtherMech"
        Me.chkOtherMech.Size = New System.Drawing.Size(144, 17)
        Me.chkOtherMech.TabIndex = 4
        Me.chkOtherMech.Text = "Other: (Brief Description):"
        Me.chkOtherMech.UseVisualStyleBackColor = True
        '
        'chkAltinator
        '
        Me.chkAltinator.AutoSize = True
        Me.chkAltinator.Location = New System.Drawing.Point(22, 74)
        Me.chkAltinator.Name = "chkAltinator"
        Me.chkAltinator.Size = New System.Drawing.Size(64, 17)
        Me.chkAltinator.TabIndex = 3
        Me.chkAltinator.Text = "Altinator"
        Me.chkAltinator.UseVisualStyleBackColor = True
        '
        'chkTransmission
        '
        Me.chkTransmission.AutoSize = True
        Me.chkTransmission.Location = New System.Drawing.Point(22, 51)
        Me.chkTransmission.Name = "chkTransmission"
        Me.chkTransmission.Size = New System.Drawing.Size(87, 17)
        Me.chkTransmission.TabIndex = 2
        Me.chkTransmission.Text = "Transmission"
        Me.chkTransmission.UseVisualStyleBackColor = True
        '
        'chkEngine
        '
        Me.chkEngine.AutoSize = True
        Me.chkEngine.Location = New System.Drawing.Point(22, 28)
        Me.chkEngine.Name = "chkEngine"
        Me.chkEngine.Size = New System.Drawing.Size(59, 17)
        Me.chkEngine.TabIndex = 1
        Me.chkEngine.Text = "Engine"
        Me.chkEngine.UseVisualStyleBackColor = True
        '
        'GrpMiscellaneous
        '
        Me.GrpMiscellaneous.Controls.Add(Me.btnClearMisc)
        Me.GrpMiscellaneous.Controls.Add(Me.txtOtherDescMisc)
        Me.GrpMiscellaneous.Controls.Add(Me.btnSelectAllMisc)
        Me.GrpMiscellaneous.Controls.Add(Me.chkOtherMisc)
        Me.GrpMiscellaneous.Controls.Add(Me.chkFluid)
        Me.GrpMiscellaneous.Controls.Add(Me.chkBodyPaint)
        Me.GrpMiscellaneous.Controls.Add(Me.chkElectrical)
        Me.GrpMiscellaneous.Controls.Add(Me.chkWipers)
        Me.GrpMiscellaneous.Location = New System.Drawing.Point(208, 238)
        Me.GrpMiscellaneous.Name = "GrpMiscellaneous"
        Me.GrpMiscellaneous.Size = New System.Drawing.Size(187, 262)
        Me.GrpMiscellaneous.TabIndex = 10
        Me.GrpMiscellaneous.TabStop = False
        Me.GrpMiscellaneous.Text = "MISCELLANEOUS"
        '
        'btnClearMisc
        '
        Me.btnClearMisc.Location = New System.Drawing.Point(67, 228)
        Me.btnClearMisc.Name = "btnClearMisc"
        Me.btnClearMisc.Size = New System.Drawing.Size(75, 23)
        Me.btnClearMisc.TabIndex = 8
        Me.btnClearMisc.Text = "Clear"
        Me.btnClearMisc.UseVisualStyleBackColor = True
        '
        'txtOtherDescMisc
        '
        Me.txtOtherDescMisc.Location = New System.Drawing.Point(43, 143)
        Me.txtOtherDescMisc.Multiline = True
        Me.txtOtherDescMisc.Name = "txtOtherDescMisc"
        Me.txtOtherDescMisc.Size = New System.Drawing.Size(124, 31)
        Me.txtOtherDescMisc.TabIndex = 6
        '
        'btnSelectAllMisc
        '
        Me.btnSelectAllMisc.Location = New System.Drawing.Point(67, 199)
        Me.btnSelectAllMisc.Name = "btnSelectAllMisc"
        Me.btnSelectAllMisc.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAllMisc.TabIndex = 7
        Me.btnSelectAllMisc.Text = "Select All"
        Me.btnSelectAllMisc.UseVisualStyleBackColor = True
        '
        'chkOtherMisc
        '
        Me.chkOtherMisc.AutoSize = True
        Me.chkOtherMisc.Location = New System.Drawing.Point(23, 122)
        Me.chkOtherMisc.Name = "chkOtherMisc"
        Me.chkOtherMisc.Size = New System.Drawing.Size(144, 17)
        Me.chkOtherMisc.TabIndex = 5
        Me.chkOtherMisc.Text = "Other: (Brief Description):"
        Me.chkOtherMisc.UseVisualStyleBackColor = True
        '
        'chkFluid
        '
        Me.chkFluid.AutoSize = True
        Me.chkFluid.Location = New System.Drawing.Point(23, 97)
        Me.chkFluid.Name = "chkFluid"
        Me.chkFluid.Size = New System.Drawing.Size(119, 17)
        Me.chkFluid.TabIndex = 4
        Me.chkFluid.Text = "Brake Fluid Change"
        Me.chkFluid.UseVisualStyleBackColor = True
        '
        'chkBodyPaint
        '
        Me.chkBodyPaint.AutoSize = True
        Me.chkBodyPaint.Location = New System.Drawing.Point(23, 74)
        Me.chkBodyPaint.Name = "chkBodyPaint"
        Me.chkBodyPaint.Size = New System.Drawing.Size(99, 17)
        Me.chkBodyPaint.TabIndex = 3
        Me.chkBodyPaint.Text = "Body And Paint"
        Me.chkBodyPaint.UseVisualStyleBackColor = True
        '
        'chkElectrical
        '
        Me.chkElectrical.AutoSize = True
        Me.chkElectrical.Location = New System.Drawing.Point(23, 51)
        Me.chkElectrical.Name = "chkElectrical"
        Me.chkElectrical.Size = New System.Drawing.Size(69, 17)
        Me.chkElectrical.TabIndex = 2
        Me.chkElectrical.Text = "Electrical"
        Me.chkElectrical.UseVisualStyleBackColor = True
        '
        'chkWipers
        '
        Me.chkWipers.AutoSize = True
        Me.chkWipers.Location = New System.Drawing.Point(23, 28)
        Me.chkWipers.Name = "chkWipers"
        Me.chkWipers.Size = New System.Drawing.Size(89, 17)
        Me.chkWipers.TabIndex = 1
        Me.chkWipers.Text = "Wiper Blades"
        Me.chkWipers.UseVisualStyleBackColor = True
        '
        'GrpWearTear
        '
        Me.GrpWearTear.Controls.Add(Me.btnClearWT)
        Me.GrpWearTear.Controls.Add(Me.btnSelectAllWT)
        Me.GrpWearTear.Controls.Add(Me.txtOtherDescWT)
        Me.GrpWearTear.Controls.Add(Me.chkOtherWT)
        Me.GrpWearTear.Controls.Add(Me.chkRearTires)
        Me.GrpWearTear.Controls.Add(Me.chkFrontTires)
        Me.GrpWearTear.Controls.Add(Me.chkRearBrkPads)
        Me.GrpWearTear.Controls.Add(Me.chkFrontBrkPads)
        Me.GrpWearTear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpWearTear.Location = New System.Drawing.Point(12, 238)
        Me.GrpWearTear.Name = "GrpWearTear"
        Me.GrpWearTear.Size = New System.Drawing.Size(187, 262)
        Me.GrpWearTear.TabIndex = 9
        Me.GrpWearTear.TabStop = False
        Me.GrpWearTear.Text = "WEAR && TEAR"
        '
        'btnClearWT
        '
        Me.btnClearWT.Location = New System.Drawing.Point(54, 228)
        Me.btnClearWT.Name = "btnClearWT"
        Me.btnClearWT.Size = New System.Drawing.Size(75, 23)
        Me.btnClearWT.TabIndex = 8
        Me.btnClearWT.Text = "Clear"
        Me.btnClearWT.UseVisualStyleBackColor = True
        '
        'btnSelectAllWT
        '
        Me.btnSelectAllWT.Location = New System.Drawing.Point(54, 199)
        Me.btnSelectAllWT.Name = "btnSelectAllWT"
        Me.btnSelectAllWT.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAllWT.TabIndex = 7
        Me.btnSelectAllWT.Text = "Select All"
        Me.btnSelectAllWT.UseVisualStyleBackColor = True
        '
        'txtOtherDescWT
        '
        Me.txtOtherDescWT.Location = New System.Drawing.Point(41, 143)
        Me.txtOtherDescWT.Multiline = True
        Me.txtOtherDescWT.Name = "txtOtherDescWT"
        Me.txtOtherDescWT.Size = New System.Drawing.Size(124, 31)
        Me.txtOtherDescWT.TabIndex = 6
        '
        'chkOtherWT
        '
        Me.chkOtherWT.AutoSize = True
        Me.chkOtherWT.Location = New System.Drawing.Point(21, 120)
        Me.chkOtherWT.Name = "chkOtherWT"
        Me.chkOtherWT.Size = New System.Drawing.Size(144, 17)
        Me.chkOtherWT.TabIndex = 5
        Me.chkOtherWT.Text = "Other: (Brief Description):"
        Me.chkOtherWT.UseVisualStyleBackColor = True
        '
        'chkRearTires
        '
        Me.chkRearTires.AutoSize = True
        Me.chkRearTires.Location = New System.Drawing.Point(21, 97)
        Me.chkRearTires.Name = "chkRearTires"
        Me.chkRearTires.Size = New System.Drawing.Size(124, 17)
        Me.chkRearTires.TabIndex = 4
        Me.chkRearTires.Text = "Rear Tires Replaced"
        Me.chkRearTires.UseVisualStyleBackColor = True
        '
        'chkFrontTires
        '
        Me.chkFrontTires.AutoSize = True
        Me.chkFrontTires.Location = New System.Drawing.Point(21, 74)
        Me.chkFrontTires.Name = "chkFrontTires"
        Me.chkFrontTires.Size = New System.Drawing.Size(125, 17)
        Me.chkFrontTires.TabIndex = 3
        Me.chkFrontTires.Text = "Front Tires Replaced"
        Me.chkFrontTires.UseVisualStyleBackColor = True
        '
        'chkRearBrkPads
        '
        Me.chkRearBrkPads.AutoSize = True
        Me.chkRearBrkPads.Location = New System.Drawing.Point(22, 51)
        Me.chkRearBrkPads.Name = "chkRearBrkPads"
        Me.chkRearBrkPads.Size = New System.Drawing.Size(110, 17)
        Me.chkRearBrkPads.TabIndex = 2
        Me.chkRearBrkPads.Text = "Rear Brake Pads "
        Me.chkRearBrkPads.UseVisualStyleBackColor = True
        '
        'chkFrontBrkPads
        '
        Me.chkFrontBrkPads.AutoSize = True
        Me.chkFrontBrkPads.Location = New System.Drawing.Point(22, 28)
        Me.chkFrontBrkPads.Name = "chkFrontBrkPads"
        Me.chkFrontBrkPads.Size = New System.Drawing.Size(111, 17)
        Me.chkFrontBrkPads.TabIndex = 1
        Me.chkFrontBrkPads.Text = "Front Brake Pads "
        Me.chkFrontBrkPads.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(505, 534)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(298, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 26)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Do Not Enter Commas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(EX: 99999)"
        '
        'OtherServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 579)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GrpMiscellaneous)
        Me.Controls.Add(Me.GrpWearTear)
        Me.Controls.Add(Me.grpMechanical)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtDateServiced)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCarModel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.btnListService)
        Me.Controls.Add(Me.txtCurrentMiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "OtherServices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle Services"
        Me.grpMechanical.ResumeLayout(False)
        Me.grpMechanical.PerformLayout()
        Me.GrpMiscellaneous.ResumeLayout(False)
        Me.GrpMiscellaneous.PerformLayout()
        Me.GrpWearTear.ResumeLayout(False)
        Me.GrpWearTear.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnListService As System.Windows.Forms.Button
    Friend WithEvents txtCurrentMiles As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCarModel As System.Windows.Forms.Label
    Friend WithEvents txtDateServiced As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpMechanical As System.Windows.Forms.GroupBox
    Friend WithEvents GrpMiscellaneous As System.Windows.Forms.GroupBox
    Friend WithEvents GrpWearTear As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectAllMech As System.Windows.Forms.Button
    Friend WithEvents txtOtherDescMech As System.Windows.Forms.TextBox
    Friend WithEvents chkOtherMech As System.Windows.Forms.CheckBox
    Friend WithEvents chkAltinator As System.Windows.Forms.CheckBox
    Friend WithEvents chkTransmission As System.Windows.Forms.CheckBox
    Friend WithEvents chkEngine As System.Windows.Forms.CheckBox
    Friend WithEvents txtOtherDescMisc As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectAllMisc As System.Windows.Forms.Button
    Friend WithEvents chkOtherMisc As System.Windows.Forms.CheckBox
    Friend WithEvents chkFluid As System.Windows.Forms.CheckBox
    Friend WithEvents chkBodyPaint As System.Windows.Forms.CheckBox
    Friend WithEvents chkElectrical As System.Windows.Forms.CheckBox
    Friend WithEvents chkWipers As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectAllWT As System.Windows.Forms.Button
    Friend WithEvents txtOtherDescWT As System.Windows.Forms.TextBox
    Friend WithEvents chkOtherWT As System.Windows.Forms.CheckBox
    Friend WithEvents chkRearTires As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrontTires As System.Windows.Forms.CheckBox
    Friend WithEvents chkRearBrkPads As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrontBrkPads As System.Windows.Forms.CheckBox
    Friend WithEvents btnClearMech As System.Windows.Forms.Button
    Friend WithEvents btnClearMisc As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnClearWT As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
