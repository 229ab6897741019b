' Collects a vehicle price, deposit, balloon choice, payment period and annual interest rate,
' checks them, then builds a clsFinance and lists its results. The Calculate handler checks the
' fields in tab order and stops at the first bad one, using ShowInputError to warn the user and
' put focus back on that field. DisplaySummary calls CalculateMonthlyInstallment before it reads
' the other result properties. Any change to an input clears the list, so results shown always
' match the current inputs.
Option Explicit On
Imports System
Imports System.Globalization
Imports System.Windows.Forms

Public Class Form1
    ''' <summary>
    ''' Used only to format output; typed input is parsed with InvariantCulture, so the separators
    ''' shown can differ from those the user must type.
    ''' </summary>
    Private Shared ReadOnly RandCulture As CultureInfo = CultureInfo.GetCultureInfo("en-ZA")

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ClientSize = New Size(820, 450)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen

        GroupBox1.Height = 270
        GroupBox2.Size = New Size(390, 310)
        lstDisplay.Size = New Size(378, 277)
        lstDisplay.HorizontalScrollbar = True
        btnCalculate.Top = 400
        btnClose.Top = 400
        btnCalculate.Height = 36
        btnClose.Height = 36

        cmbBalloon.DropDownStyle = ComboBoxStyle.DropDownList
        cmbPayPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        ' If no balloon item is selected, the Calculate handler rejects the click with a prompt to
        ' choose YES or NO.
        cmbBalloon.SelectedItem = "NO"
        cmbPayPeriod.SelectedItem = "60"
        txtDeposit.Text = "0"

        Label10.Text = "Interest Rate (% p/a)"
        txtCarPrice.TabIndex = 0
        txtDeposit.TabIndex = 1
        cmbBalloon.TabIndex = 2
        cmbPayPeriod.TabIndex = 3
        txtIntRate.TabIndex = 4
        GroupBox2.TabStop = False
        lstDisplay.TabStop = False
        ' Enter runs the calculation and Esc closes the form.
        Me.AcceptButton = btnCalculate
        Me.CancelButton = btnClose

        ' The hint label is created here at fixed coordinates inside GroupBox1, and it shows
        ' clsFinance.BalloonPercent with at most two decimals.
        Dim note As Label = New Label()
        note.AutoSize = False
        note.Location = New Point(14, 195)
        note.Size = New Size(340, 60)
        note.Text = "Use numbers such as 250000.00 (no R or separators)." & Environment.NewLine & _
                    "Balloon: " & clsFinance.BalloonPercent.ToString("0.##", CultureInfo.InvariantCulture) & _
                    "% of vehicle price, due at the end."
        GroupBox1.Controls.Add(note)
        Me.ActiveControl = txtCarPrice
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Dim vehiclePrice As Decimal
        Dim deposit As Decimal
        Dim interestRate As Decimal
        Dim paymentMonths As Integer

        ' Clearing first means a click that fails validation leaves the list empty, not showing
        ' older results.
        lstDisplay.Items.Clear()

        If Not TryReadNumber(txtCarPrice, "Enter a positive vehicle price, for example 250000.00.", vehiclePrice) Then
            Return
        End If
        If vehiclePrice <= 0 Then
            ShowInputError(txtCarPrice, "The vehicle price must be greater than zero.")
            Return
        End If
        ' Rounding to two places changes the value only when it has more decimals, so 250000.5
        ' passes, while 250000.005 rounds to 250000.00 and is rejected.
        If vehiclePrice <> Decimal.Round(vehiclePrice, 2) Then
            ShowInputError(txtCarPrice, "Enter the vehicle price with no more than two decimal places.")
            Return
        End If

        If Not TryReadNumber(txtDeposit, "Enter a deposit, or 0 if there is no deposit.", deposit) Then
            Return
        End If
        ' A deposit equal to the price is allowed, which leaves nothing financed.
        If deposit < 0 OrElse deposit > vehiclePrice Then
            ShowInputError(txtDeposit, "The deposit must be between zero and the vehicle price.")
            Return
        End If
        If deposit <> Decimal.Round(deposit, 2) Then
            ShowInputError(txtDeposit, "Enter the deposit with no more than two decimal places.")
            Return
        End If

        If cmbBalloon.SelectedIndex < 0 Then
            ShowInputError(cmbBalloon, "Choose YES or NO for the balloon option.")
            Return
        End If

        ' The combo text is parsed instead of using the index, and clsFinance.IsSupportedPeriod
        ' decides which month counts are accepted.
        If Not Integer.TryParse(cmbPayPeriod.Text, paymentMonths) OrElse Not clsFinance.IsSupportedPeriod(paymentMonths) Then
            ShowInputError(cmbPayPeriod, "Choose a payment period: 24, 36, 48, 60 or 72 months.")
            Return
        End If

        If Not TryReadNumber(txtIntRate, "Enter the annual interest percentage, for example 12 or 12.5.", interestRate) Then
            Return
        End If
        If interestRate < 0 OrElse interestRate > 100 Then
            ShowInputError(txtIntRate, "The annual interest rate must be between 0 and 100 percent.")
            Return
        End If

        ' Balloon is on only when the combo text is exactly "YES". An ArgumentException from
        ' clsFinance shows its own message at the deposit field. An overflow is reported at the
        ' price field.
        Try
            Dim finance As New clsFinance(vehiclePrice, deposit, cmbBalloon.Text = "YES", paymentMonths, interestRate)
            DisplaySummary(finance)
        Catch ex As ArgumentException
            ShowInputError(txtDeposit, ex.Message)
        Catch ex As OverflowException
            ShowInputError(txtCarPrice, "These amounts are too large. Enter smaller amounts and try again.")
        End Try
    End Sub

    Private Function TryReadNumber(ByVal input As TextBox, ByVal message As String, ByRef value As Decimal) As Boolean
        ' Only a leading sign and a decimal point are allowed, so "250,000" and "R250000" fail
        ' while "-5" parses and is then rejected by the caller's range check. Whitespace is not
        ' allowed by these flags, which is why the text is trimmed.
        Dim style As NumberStyles = NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint
        If Decimal.TryParse(input.Text.Trim(), style, CultureInfo.InvariantCulture, value) Then
            Return True
        End If
        ShowInputError(input, message & Environment.NewLine & "Use a decimal point; do not include R or grouping separators.")
        Return False
    End Function

    ''' <summary>
    ''' The warning is modal, so focus moves only after the user dismisses it. Text boxes also get
    ''' their text selected so it can be retyped at once.
    ''' </summary>
    Private Sub ShowInputError(ByVal input As Control, ByVal message As String)
        MessageBox.Show(Me, message, "Check vehicle details", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        input.Focus()
        Dim textBox As TextBox = TryCast(input, TextBox)
        If textBox IsNot Nothing Then textBox.SelectAll()
    End Sub

    Private Sub DisplaySummary(ByVal finance As clsFinance)
        Dim installment As Decimal = finance.CalculateMonthlyInstallment()
        Dim finalNormalPayment As Decimal = finance.FinalInstallment
        Dim balloon As Decimal = finance.BalloonAmount
        Dim interest As Decimal = finance.TotalInterest
        Dim repayment As Decimal = finance.TotalLoanRepayment
        Dim totalPaid As Decimal = finance.TotalPaid

        ' BeginUpdate stops the list redrawing for each added line. The Finally block makes sure
        ' EndUpdate still runs if formatting throws.
        lstDisplay.BeginUpdate()
        Try
            lstDisplay.Items.Clear()
            lstDisplay.Items.Add("Vehicle price: " & Money(finance.VehiclePrice))
            lstDisplay.Items.Add("Deposit: " & Money(finance.Deposit))
            lstDisplay.Items.Add("Amount financed: " & Money(finance.AmountFinanced))
            lstDisplay.Items.Add("Payment period: " & finance.PaymentMonths.ToString() & " months")
            lstDisplay.Items.Add("Annual interest: " & finance.AnnualInterestRate.ToString("0.####", RandCulture) & "%")
            lstDisplay.Items.Add("Balloon option: " & If(finance.ApplyBalloon, "YES", "NO"))
            lstDisplay.Items.Add("")
            lstDisplay.Items.Add("Monthly installment: " & Money(installment))
            lstDisplay.Items.Add("Final installment: " & Money(finalNormalPayment))
            lstDisplay.Items.Add("Extra balloon due at end: " & Money(balloon))
            ' Final installment plus balloon, for example R 4 000 plus R 50 000 gives R 54 000
            ' owed in the last month.
            lstDisplay.Items.Add("Final month total: " & Money(finalNormalPayment + balloon))
            lstDisplay.Items.Add("")
            lstDisplay.Items.Add("Total interest: " & Money(interest))
            lstDisplay.Items.Add("Total loan repayment: " & Money(repayment))
            lstDisplay.Items.Add("Total including deposit: " & Money(totalPaid))
        Finally
            lstDisplay.EndUpdate()
        End Try
    End Sub

    Private Shared Function Money(ByVal value As Decimal) As String
        ' N2 gives two decimals with the culture's grouping, prefixed with "R ".
        Return "R " & value.ToString("N2", RandCulture)
    End Function

    ''' <summary>
    ''' One handler covers every input, so an edit to any field removes results that no longer match
    ''' the inputs.
    ''' </summary>
    Private Sub VehicleDetailsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarPrice.TextChanged, txtDeposit.TextChanged, cmbBalloon.SelectedIndexChanged, cmbPayPeriod.SelectedIndexChanged, txtIntRate.TextChanged
        lstDisplay.Items.Clear()
    End Sub

    ''' <summary>
    ''' Closing the form from this button gives the same result as pressing Esc.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
