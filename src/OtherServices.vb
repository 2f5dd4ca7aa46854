''' <summary>
''' Records a vehicle service from user input: mileage, service date and checked service categories
''' in three groups (wear and tear, miscellaneous, mechanical), each group with an Other checkbox
''' tied to a free-text description. On submit the mileage and date pass through IsValid first, then
''' the checkboxes and Other descriptions are checked against each other. After the user confirms,
''' one Submit method on a single Services object is called per checked box, and the submit button
''' is disabled. The per-group select-all and clear buttons, and clearAll, only change checkbox and
''' description state, and the caller must set strCar before the form loads for the model label to
''' show it.
''' </summary>
Public Class OtherServices

    ''' <summary>
    ''' Read only in OtherServices_Load, so a value assigned after the form has loaded never reaches
    ''' the model label.
    ''' </summary>
    Public strCar As String

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click

        ' IsValid must pass before the CSng and CDate conversions below run, since those convert
        ' the raw text and are only reached for input that passed its checks.
        If (IsValid()) = True Then
            ' The Services object is built before the checkbox rules are checked, so when a rule
            ' fails below it is created but none of its Submit methods are called.
            Dim service As New Services(CSng(Me.txtCurrentMiles.Text.Trim()), CDate(Me.txtDateServiced.Text.Trim()), Me.txtOtherDescMech.Text.Trim(), Me.txtOtherDescMisc.Text.Trim(), Me.txtOtherDescWT.Text.Trim())

            ' Only the case where nothing at all is entered. The untrimmed Text is compared here,
            ' so an Other box holding only spaces counts as entered and falls through to the
            ' stray-description rule further down instead.
            If Me.chkAltinator.Checked = False And Me.chkBodyPaint.Checked = False And Me.chkElectrical.Checked = False And Me.chkEngine.Checked = False _
                And Me.chkFluid.Checked = False And Me.chkFrontBrkPads.Checked = False And Me.chkFrontTires.Checked = False And Me.chkOtherMech.Checked = False And Me.chkOtherMisc.Checked = False _
                And Me.chkOtherWT.Checked = False And Me.chkRearBrkPads.Checked = False And Me.chkRearTires.Checked = False And Me.chkTransmission.Checked = False And Me.chkWipers.Checked = False _
                And Me.txtOtherDescMech.Text = String.Empty And Me.txtOtherDescMisc.Text = String.Empty And Me.txtOtherDescWT.Text = String.Empty Then
                MessageBox.Show("Please make a service selection before submitting your information.")
            ElseIf Me.chkOtherWT.Checked = True And Me.txtOtherDescWT.Text = String.Empty Then
                MessageBox.Show("You must enter a brief Wear And Tear service description in the Other textbox when the Other checkbox is selected under the WEAR AND TEAR section.")
                Me.txtOtherDescWT.Focus()
            ElseIf Me.chkOtherMisc.Checked = True And Me.txtOtherDescMisc.Text = String.Empty Then
                MessageBox.Show("You must enter a brief Miscellaneous service description in the Other textbox when the Other checkbox is seleted under the MISCELLANEOUS section.")
                Me.txtOtherDescMisc.Focus()
            ElseIf Me.chkOtherMech.Checked = True And Me.txtOtherDescMech.Text = String.Empty Then
                MessageBox.Show("You must enter a brief Mechanical service descrition in the Other textbox when the Other checkbox is selected under the MECHANICAL section.")
                Me.txtOtherDescMech.Focus()
            ElseIf Me.chkOtherWT.Checked = False And Me.txtOtherDescWT.Text <> String.Empty Then
                MessageBox.Show("You have entered information in the Wear And Tear Other service description textbox, but didn't check the Other checkbox. Please check the Other checkbox or delete the text from the textbox.")
                Me.txtOtherDescWT.Focus()
                Me.txtOtherDescWT.SelectAll()
            ElseIf Me.chkOtherMisc.Checked = False And Me.txtOtherDescMisc.Text <> String.Empty Then
                MessageBox.Show("You have entered information in the Miscellaneous Other service description textbox, but didn't check the Other checkbox. Please check the Other checkbox or delete the text from the textbox.")
                Me.txtOtherDescMisc.Focus()
                Me.txtOtherDescMisc.SelectAll()
            ElseIf Me.chkOtherMech.Checked = False And Me.txtOtherDescMech.Text <> String.Empty Then
                MessageBox.Show("You have entered information in the Mechanical Other service description textbox, but didn't check the Other checkbox. Please check the Other checkbox or delete the text from the textbox.")
                Me.txtOtherDescMech.Focus()
                Me.txtOtherDescMech.SelectAll()
            Else
                Dim response As DialogResult
                response = MessageBox.Show("Please Ensure You Have Made All The Correct Selections. Are you sure you want to save the information entered to the database?", "Save Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                ' Answering No resets every checkbox and description through clearAll, not just
                ' cancelling the save. Mileage and date stay, and the submit button stays enabled.
                If response = Windows.Forms.DialogResult.No Then
                    Me.clearAll()
                Else
                    ' Each checked box triggers its own call on the same service object, in fixed
                    ' order: wear and tear, then miscellaneous, then mechanical, then the three
                    ' Other categories. For example, front pads plus engine gives two calls.
                    If Me.chkFrontBrkPads.Checked = True Then
                        service.SubmitFrontBrakePadService()
                    End If

                    If Me.chkRearBrkPads.Checked = True Then
                        service.SubmitRearBrakePadService()
                    End If

                    If Me.chkFrontTires.Checked = True Then
                        service.SubmitFrontTireService()
                    End If

                    If Me.chkRearTires.Checked = True Then
                        service.submitRearTireService()
                    End If

                    If Me.chkWipers.Checked = True Then
                        service.SubmitWipersService()
                    End If

                    If Me.chkElectrical.Checked = True Then
                        service.SubmitElectricalService()
                    End If

                    If Me.chkBodyPaint.Checked = True Then
                        service.SubmitBodyAndPaintService()
                    End If

                    If Me.chkFluid.Checked = True Then
                        service.SubmitFluidService()
                    End If

                    If Me.chkEngine.Checked = True Then
                        service.SubmitEngineService()
                    End If

                    If Me.chkTransmission.Checked = True Then
                        service.SubmitTransmissionService()
                    End If

                    If Me.chkAltinator.Checked = True Then
                        service.SubmitAltinatorService()
                    End If

                    If Me.chkOtherWT.Checked = True Then
                        service.SubmitOtherWTService()
                    End If

                    If Me.chkOtherMisc.Checked = True Then
                        service.SubmitOtherMiscService()
                    End If

                    If Me.chkOtherMech.Checked = True Then
                        service.SubmitOtherMechService()
                    End If
                    ' Stops the same selections being saved twice. Nothing in this class enables
                    ' the button again, including clearAll, so further entries need a new instance
                    ' of the form.
                    btnSubmit.Enabled = False
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' True only when every Validation call returns True. AndAlso stops at the first failure, so
    ''' the number and sign checks run only on non-empty miles, and the date checks run only after
    ''' the miles pass.
    ''' </summary>
    Private Function IsValid() As Boolean
        Return Validation.IsEmpty(txtCurrentMiles, "Current Miles") _
            AndAlso Validation.IsNumber(txtCurrentMiles, "Current Miles") _
            AndAlso Validation.IsNotNegative(txtCurrentMiles, "Current Miles") _
            AndAlso Validation.IsEmpty(txtDateServiced, "Date Serviced") _
            AndAlso Validation.IsDate(txtDateServiced, "Date Serviced")
    End Function

    ''' <summary>
    ''' Ticks the group's Other box as well and moves focus to its description, because submitting
    ''' with Other checked and no text is rejected.
    ''' </summary>
    Private Sub btnSelectAllWT_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAllWT.Click
        chkFrontBrkPads.Checked = True
        chkRearBrkPads.Checked = True
        chkFrontTires.Checked = True
        chkRearTires.Checked = True
        chkOtherWT.Checked = True
        txtOtherDescWT.Focus()
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same pattern as the wear and tear select-all, for the miscellaneous group.
    ''' </summary>
    Private Sub btnSelectAllMisc_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAllMisc.Click
        chkWipers.Checked = True
        chkElectrical.Checked = True
        chkBodyPaint.Checked = True
        chkFluid.Checked = True
        chkOtherMisc.Checked = True
        txtOtherDescMisc.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern for the mechanical group, which has one fewer named category.
    ''' </summary>
    Private Sub btnSelectAllMech_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAllMech.Click
        chkEngine.Checked = True
        chkTransmission.Checked = True
        chkAltinator.Checked = True
        chkOtherMech.Checked = True
        txtOtherDescMech.Focus()
    End Sub

    ''' <summary>
    ''' Empties the Other description along with the boxes so the stray-description rule on submit
    ''' is not triggered afterwards.
    ''' </summary>
    Private Sub btnClearWT_Click(sender As System.Object, e As System.EventArgs) Handles btnClearWT.Click
        chkFrontBrkPads.Checked = False
        chkRearBrkPads.Checked = False
        chkFrontTires.Checked = False
        chkRearTires.Checked = False
        chkOtherWT.Checked = False
        txtOtherDescWT.Text = String.Empty
        chkFrontBrkPads.Focus()
    End Sub

    ''' <summary>
    ''' Same reset for the miscellaneous group, returning focus to its first checkbox.
    ''' </summary>
    Private Sub btnClearMisc_Click(sender As System.Object, e As System.EventArgs) Handles btnClearMisc.Click
        chkWipers.Checked = False
        chkElectrical.Checked = False
        chkBodyPaint.Checked = False
        chkFluid.Checked = False
        chkOtherMisc.Checked = False
        txtOtherDescMisc.Text = String.Empty
        chkWipers.Focus()
    End Sub

    ''' <summary>
    ''' Same reset for the mechanical group.
    ''' </summary>
    Private Sub btnClearMech_Click(sender As System.Object, e As System.EventArgs) Handles btnClearMech.Click
        chkEngine.Checked = False
        chkTransmission.Checked = False
        chkAltinator.Checked = False
        chkOtherMech.Checked = False
        txtOtherDescMech.Text = String.Empty
        chkEngine.Focus()
    End Sub

    Private Sub btnListService_Click(sender As System.Object, e As System.EventArgs) Handles btnListService.Click
        Dim objFrmPastServices As New PastServices()

        ' Shown modally, so this handler waits until the past services window closes.
        objFrmPastServices.ShowDialog()
        ' A form closed after ShowDialog is hidden rather than disposed, so it is disposed here
        ' explicitly.
        objFrmPastServices.Dispose()
    End Sub

    ''' <summary>
    ''' Resets all three groups at once, but leaves the mileage, the date and the submit button's
    ''' enabled state as they are.
    ''' </summary>
    Public Sub clearAll()             'Clears all checkboxes and descriptions

        chkFrontBrkPads.Checked = False
        chkRearBrkPads.Checked = False
        chkFrontTires.Checked = False
        chkRearTires.Checked = False
        chkOtherWT.Checked = False
        txtOtherDescWT.Text = String.Empty
        chkWipers.Checked = False
        chkElectrical.Checked = False
        chkBodyPaint.Checked = False
        chkFluid.Checked = False
        chkOtherMisc.Checked = False
        txtOtherDescMisc.Text = String.Empty
        chkEngine.Checked = False
        chkTransmission.Checked = False
        chkAltinator.Checked = False
        chkOtherMech.Checked = False
        txtOtherDescMech.Text = String.Empty
        chkFrontBrkPads.Focus()

    End Sub

    Private Sub OtherServices_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' CStr turns today's date, with no time part, into text in the current culture's date
        ' format.
        Me.lblDate.Text = CStr(Today)          'shows todays date label

        Me.lblCarModel.Text = strCar
    End Sub
End Class
