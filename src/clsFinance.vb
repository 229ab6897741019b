Option Explicit On
Imports System

''' <summary>
''' The finance of one vehicle: the amount financed, the optional balloon and the monthly
''' installments that repay it with interest compounded monthly.
''' </summary>
Public Class clsFinance
    ' The balloon is this percentage of the vehicle price, due after the last installment.
    Public Const BalloonPercent As Decimal = 20D

    Public ReadOnly Property VehiclePrice As Decimal
    Public ReadOnly Property Deposit As Decimal
    Public ReadOnly Property ApplyBalloon As Boolean
    Public ReadOnly Property PaymentMonths As Integer
    Public ReadOnly Property AnnualInterestRate As Decimal

    Public Sub New(ByVal vehiclePrice As Decimal, ByVal deposit As Decimal, ByVal applyBalloon As Boolean, ByVal paymentMonths As Integer, ByVal annualInterestRate As Decimal)
        Me.VehiclePrice = vehiclePrice
        Me.Deposit = deposit
        Me.ApplyBalloon = applyBalloon
        Me.PaymentMonths = paymentMonths
        Me.AnnualInterestRate = annualInterestRate
        If AmountFinanced < BalloonAmount Then
            Throw New ArgumentException("The deposit leaves less to finance than the balloon of " & BalloonPercent & _
                                        "% of the vehicle price. Enter a smaller deposit or choose NO for the balloon.")
        End If
    End Sub

    Public Shared Function IsSupportedPeriod(ByVal months As Integer) As Boolean
        Return months = 24 OrElse months = 36 OrElse months = 48 OrElse months = 60 OrElse months = 72
    End Function

    Public ReadOnly Property AmountFinanced As Decimal
        Get
            Return VehiclePrice - Deposit
        End Get
    End Property

    Public ReadOnly Property BalloonAmount As Decimal
        Get
            Return If(ApplyBalloon, Decimal.Round(VehiclePrice * BalloonPercent / 100D, 2), 0D)
        End Get
    End Property

    Private ReadOnly Property MonthlyRate As Decimal
        Get
            Return AnnualInterestRate / 1200D
        End Get
    End Property

    ''' <summary>
    ''' The level installment that repays the amount financed over the period, leaving only the
    ''' balloon owing after the last one.
    ''' </summary>
    Public Function CalculateMonthlyInstallment() As Decimal
        If MonthlyRate = 0D Then
            Return Decimal.Round((AmountFinanced - BalloonAmount) / PaymentMonths, 2)
        End If
        ' What one rand grows to over the whole period.
        Dim growth As Decimal = 1D
        For month As Integer = 1 To PaymentMonths
            growth *= 1D + MonthlyRate
        Next
        Return Decimal.Round((AmountFinanced - BalloonAmount / growth) * MonthlyRate / (1D - 1D / growth), 2)
    End Function

    ''' <summary>
    ''' The last regular installment. It takes up the cents that rounding each month's interest
    ''' left, so the balance after it is exactly the balloon.
    ''' </summary>
    Public ReadOnly Property FinalInstallment As Decimal
        Get
            Dim installment As Decimal = CalculateMonthlyInstallment()
            Dim balance As Decimal = AmountFinanced
            For month As Integer = 1 To PaymentMonths - 1
                balance += Decimal.Round(balance * MonthlyRate, 2) - installment
            Next
            Return balance + Decimal.Round(balance * MonthlyRate, 2) - BalloonAmount
        End Get
    End Property

    Public ReadOnly Property TotalLoanRepayment As Decimal
        Get
            Return CalculateMonthlyInstallment() * (PaymentMonths - 1) + FinalInstallment + BalloonAmount
        End Get
    End Property

    Public ReadOnly Property TotalInterest As Decimal
        Get
            Return TotalLoanRepayment - AmountFinanced
        End Get
    End Property

    Public ReadOnly Property TotalPaid As Decimal
        Get
            Return TotalLoanRepayment + Deposit
        End Get
    End Property
End Class
