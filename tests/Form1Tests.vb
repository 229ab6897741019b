Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives Form1 as a user does: fill the fields, press Calculate (or Enter), read the Finance
''' Summary. Forms need a display, so run these under xvfb-run.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Showing the form and pumping messages once lets its Load event and first layout run before a
    ''' test reads or sets any control.
    ''' </summary>
    Private Function OpenForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' The payment period is not set here, so it keeps whatever the form holds: 60 on a fresh form,
    ''' as the presets test shows.
    ''' </summary>
    Private Sub Fill(ByVal form As Form1, ByVal price As String, ByVal deposit As String, ByVal balloon As String, ByVal rate As String)
        form.txtCarPrice.Text = price
        form.txtDeposit.Text = deposit
        form.cmbBalloon.SelectedItem = balloon
        form.txtIntRate.Text = rate
    End Sub

    ' The summary lines, with the en-ZA group separator read as a plain space.
    Private Function Summary(ByVal form As Form1) As String()
        Return form.lstDisplay.Items.Cast(Of Object)().Select(Function(item) item.ToString().Replace(ChrW(&HA0), " "c)).ToArray()
    End Function

    ' Presses Calculate while a timer closes the modal warning box, and returns the warning's
    ' caption, or Nothing when no warning came.
    Private Function WarningOnCalculate(ByVal form As Form1) As String
        Dim caption As String = Nothing
        Dim timer As New Timer()
        timer.Interval = 100
        AddHandler timer.Tick, Sub()
                                   ' The open forms are copied to an array first because closing
                                   ' one changes Application.OpenForms while it is being walked;
                                   ' every form other than the one under test counts as the
                                   ' warning, and the caption of the last one closed is kept.
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If open IsNot form Then
                                           caption = open.Text
                                           open.Close()
                                       End If
                                   Next
                               End Sub
        ' PerformClick blocks while the modal box runs its own message loop, and this WinForms
        ' timer ticks on that same loop, which is how it can close the box.
        timer.Start()
        form.btnCalculate.PerformClick()
        ' Disposing stops the timer, so it cannot close forms opened by a later test.
        timer.Dispose()
        Return caption
    End Function

    ' Gives a key to a control as the message loop does, so Form1's dialog keys act on it.
    Private Sub PressKey(ByVal target As Control, ByVal key As Keys)
        Const WM_KEYDOWN As Integer = &H100
        Dim message As Message = Message.Create(target.Handle, WM_KEYDOWN, New IntPtr(key), IntPtr.Zero)
        ' PreProcessMessage sends the key through WinForms' command-key and dialog-key handling,
        ' where a form's accept and cancel buttons react, instead of the control's ordinary key
        ' handling.
        target.PreProcessMessage(message)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OpensWithPresetsAndEmptySummary()
        Using form As Form1 = OpenForm()
            Assert.Equal("NO", form.cmbBalloon.Text)
            Assert.Equal("60", form.cmbPayPeriod.Text)
            Assert.Equal("0", form.txtDeposit.Text)
            Assert.Empty(form.lstDisplay.Items)
        End Using
    End Sub

    <Fact>
    Public Sub EscapeClosesTheForm()
        ' No Using block here, because pressing Escape should close the shown form, and closing a
        ' modeless form disposes it.
        Dim form As Form1 = OpenForm()
        PressKey(form.txtCarPrice, Keys.Escape)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub EnterCalculatesTheSummary()
        Using form As Form1 = OpenForm()
            ' 250000 - 25000 = 225000 financed at 1% a month for 60 months: 2250 / (1 - 1/1.01^60)
            ' rounds to 5005.00, and rounding each month's interest leaves 5005.06 for the last
            ' one, so 59 × 5005.00 + 5005.06 = 300300.06.
            Fill(form, "250000", "25000", "NO", "12")
            PressKey(form.txtIntRate, Keys.Enter)
            Dim lines As String() = Summary(form)
            Assert.Contains("Amount financed: R 225 000,00", lines)
            Assert.Contains("Monthly installment: R 5 005,00", lines)
            Assert.Contains("Final installment: R 5 005,06", lines)
            Assert.Contains("Total loan repayment: R 300 300,06", lines)
        End Using
    End Sub

    <Fact>
    Public Sub AnyChangedInputClearsTheSummary()
        Using form As Form1 = OpenForm()
            Dim changes As Action() = {
                Sub() form.txtCarPrice.Text = "250001",
                Sub() form.txtDeposit.Text = "25001",
                Sub() form.cmbBalloon.SelectedItem = "YES",
                Sub() form.cmbPayPeriod.SelectedItem = "72",
                Sub() form.txtIntRate.Text = "12.5"}
            ' Each pass restores the same inputs and calculates, so the summary is full just
            ' before the one change under test.
            For Each change As Action In changes
                Fill(form, "250000", "25000", "NO", "12")
                form.cmbPayPeriod.SelectedItem = "60"
                form.btnCalculate.PerformClick()
                Assert.NotEmpty(form.lstDisplay.Items)
                change()
                Assert.Empty(form.lstDisplay.Items)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Cases, in order: a non-numeric price, a zero price, a price with three decimals, a deposit
    ''' above the price, a deposit with three decimals, a rate of 100.5, a deposit of 90000 that
    ''' leaves 10000 financed, below the 20000 balloon, and a price of Decimal.MaxValue; the last
    ''' value names the control expected to hold focus.
    ''' </summary>
    <Theory>
    <InlineData("R250000", "0", "NO", "12", "txtCarPrice")>
    <InlineData("0", "0", "NO", "12", "txtCarPrice")>
    <InlineData("250000.005", "0", "NO", "12", "txtCarPrice")>
    <InlineData("250000", "250000.01", "NO", "12", "txtDeposit")>
    <InlineData("250000", "10.001", "NO", "12", "txtDeposit")>
    <InlineData("250000", "0", "NO", "100.5", "txtIntRate")>
    <InlineData("100000", "90000", "YES", "12", "txtDeposit")>
    <InlineData("79228162514264337593543950335", "0", "NO", "12", "txtCarPrice")>
    Public Sub BadInputWarnsAndFocusesItsField(ByVal price As String, ByVal deposit As String, ByVal balloon As String, ByVal rate As String, ByVal field As String)
        Using form As Form1 = OpenForm()
            Fill(form, price, deposit, balloon, rate)
            Assert.Equal("Check vehicle details", WarningOnCalculate(form))
            Assert.Equal(field, form.ActiveControl.Name)
            Assert.Empty(form.lstDisplay.Items)
        End Using
    End Sub

    <Fact>
    Public Sub BalloonAndZeroRateShapeTheInstallments()
        Using form As Form1 = OpenForm()
            ' The balloon is 20% of 250000 = 50000; its present value over 60 months, about 27522,
            ' comes off the 225000 before the level installment is worked out, giving 4392.78.
            Fill(form, "250000", "25000", "YES", "12")
            form.btnCalculate.PerformClick()
            Dim lines As String() = Summary(form)
            Assert.Contains("Monthly installment: R 4 392,78", lines)
            Assert.Contains("Final installment: R 4 392,65", lines)
            Assert.Contains("Extra balloon due at end: R 50 000,00", lines)

            ' At 0% the installment is (225000 - 50000) / 60 = 2916.67, and 225000 - 59 × 2916.67
            ' - 50000 leaves 2916.47 for the final installment.
            Fill(form, "250000", "25000", "YES", "0")
            form.btnCalculate.PerformClick()
            lines = Summary(form)
            Assert.Contains("Monthly installment: R 2 916,67", lines)
            Assert.Contains("Final installment: R 2 916,47", lines)
            Assert.Contains("Total interest: R 0,00", lines)

            ' A deposit equal to the price without the balloon finances nothing.
            Fill(form, "250000", "250000", "NO", "12")
            form.btnCalculate.PerformClick()
            Assert.Contains("Total including deposit: R 250 000,00", Summary(form))
        End Using
    End Sub

    <Fact>
    Public Sub OnlyTheListedPeriodsAreSupported()
        For Each months As Integer In {24, 36, 48, 60, 72}
            Assert.True(clsFinance.IsSupportedPeriod(months))
        Next
        ' 0, 12, 30 and 84 fall outside the 24-to-72 set that clsFinance lists.
        For Each months As Integer In {0, 12, 30, 84}
            Assert.False(clsFinance.IsSupportedPeriod(months))
        Next
    End Sub
End Class
