''' <summary>
''' Shared checks on a single text box, each returning True when the entry is acceptable. On failure
''' each shows a message naming the field and moves focus back to the box. All but the emptiness
''' check also select the text for retyping. Callers are expected to chain them so that an earlier
''' check guards a later one.
''' </summary>
Public Class Validation
    Public Shared Function IsEmpty(ByVal textbox As TextBox, ByVal name As String) As Boolean
        ' The text is compared untrimmed, so a box holding only spaces counts as filled. True here
        ' means the box is not empty.
        If textBox.Text = String.Empty Then
            MessageBox.Show("The " & name & " texbox cannot be blank. Please enter your " & name & " in the textbox.")
            textbox.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    Public Shared Function IsString(ByVal textbox As TextBox, ByVal name As String) As Boolean
        ' Only text that parses as a number is rejected, so "2012" fails while "abc1" passes.
        If IsNumeric(textbox.Text.Trim()) Then
            MessageBox.Show("The " & name & " textbox cannot be numeric. Please enter a string value in the textbox.")
            textbox.Focus()
            textbox.SelectAll
            Return False
        Else
            Return True
        End If
    End Function
    Public Shared Function IsNumber(ByVal textbox As TextBox, ByVal name As String) As Boolean
        If Not IsNumeric(textbox.Text.Trim()) Then
            MessageBox.Show("The " & name & " textbox must be numeric. Please enter a numeric value in the textbox.")
            textbox.Focus()
            textbox.SelectAll
            Return False
        Else
            Return True
        End If
    End Function
    Public Shared Function Is4digits(ByVal textbox As TextBox, ByVal name As String) As Boolean
        ' Only characters are counted, so "abcd" passes. Pair this with IsNumber when digits are
        ' required.
        If textbox.Text.Trim.Length <> 4 Then
            MessageBox.Show("The " & name & " textbox must be 4 digits long. Please enter a 4-digit value in the textbox. (Example: 2012)")
            textbox.Focus()
            textbox.SelectAll
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' CDbl throws on non-numeric text, so IsNumber must pass first. The value is rounded to a
    ''' whole number, so "0.4" becomes 0 and is rejected, while "2.5" becomes 2 and passes.
    ''' </summary>
    Public Shared Function IsNotNegative(ByVal textbox As TextBox, ByVal name As String) As Boolean
        If Math.Round(CDbl(textbox.Text.Trim())) <= 0 Then
            MessageBox.Show("The " & name & " textbox cannot be equal to or less than zero.", "Entry Error")
            textbox.Focus()
            textbox.SelectAll
            Return False
        Else
            Return True
        End If
    End Function
    Public Shared Function IsDate(ByVal textbox As TextBox, ByVal name As String) As Boolean
        Dim datevalue As Date
        Try
            ' Parsing follows the current culture. Empty or unparseable text throws and lands in
            ' the Catch, which reports the failure.
            datevalue = Convert.ToDateTime(textbox.Text)
            Return True
        Catch ex As Exception
            MessageBox.Show("The " & name & " textbox must be a date value.", "Entry Error")
            textbox.Focus()
            textbox.SelectAll
            Return False
        End Try
    End Function
End Class
