<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Welcome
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
        Me.lblUserMessage = New System.Windows.Forms.Label()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.btnOil = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnServices = New System.Windows.Forms.Button()
        Me.lblVehicleServiced = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblUserMessage
        '
        Me.lblUserMessage.AutoSize = True
        Me.lblUserMessage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblUserMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserMessage.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblUserMessage.Location = New System.Drawing.Point(40, 21)
        Me.lblUserMessage.Name = "lblUserMessage"
        Me.lblUserMessage.Size = New System.Drawing.Size(324, 29)
        Me.lblUserMessage.TabIndex = 0
        Me.lblUserMessage.Text = "Welcome User Name Here"
        '
        'btnFilter
        '
        Me.btnFilter.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnFilter.Location = New System.Drawing.Point(98, 155)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(89, 23)
        Me.btnFilter.TabIndex = 7
        Me.btnFilter.Text = "Air Filter"
        Me.btnFilter.UseVisualStyleBackColor = False
        '
        'btnOil
        '
        Me.btnOil.BackColor = System.Drawing.Color.LightGray
        Me.btnOil.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnOil.Location = New System.Drawing.Point(221, 155)
        Me.btnOil.Name = "btnOil"
        Me.btnOil.Size = New System.Drawing.Size(89, 23)
        Me.btnOil.TabIndex = 8
        Me.btnOil.Text = "Oil Change"
        Me.btnOil.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.LightGray
        Me.btnExit.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnExit.Location = New System.Drawing.Point(163, 231)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnServices
        '
        Me.btnServices.BackColor = System.Drawing.Color.LightGray
        Me.btnServices.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnServices.Location = New System.Drawing.Point(153, 193)
        Me.btnServices.Name = "btnServices"
        Me.btnServices.Size = New System.Drawing.Size(100, 23)
        Me.btnServices.TabIndex = 13
        Me.btnServices.Text = "Other Services"
        Me.btnServices.UseVisualStyleBackColor = False
        '
        'lblVehicleServiced
        '
        Me.lblVehicleServiced.AutoSize = True
        Me.lblVehicleServiced.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblVehicleServiced.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVehicleServiced.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblVehicleServiced.Location = New System.Drawing.Point(22, 68)
        Me.lblVehicleServiced.Name = "lblVehicleServiced"
        Me.lblVehicleServiced.Size = New System.Drawing.Size(385, 20)
        Me.lblVehicleServiced.TabIndex = 14
        Me.lblVehicleServiced.Text = "Vehicle Serviced: Year Make And Model Of Car"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(27, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(367, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Select A Service By Clicking A Button Below:"
        '
        'Welcome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(419, 279)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblVehicleServiced)
        Me.Controls.Add(Me.btnServices)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOil)
        Me.Controls.Add(Me.btnFilter)
        Me.Controls.Add(Me.lblUserMessage)
        Me.Name = "Welcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome.."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUserMessage As System.Windows.Forms.Label
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents btnOil As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnServices As System.Windows.Forms.Button
    Friend WithEvents lblVehicleServiced As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
