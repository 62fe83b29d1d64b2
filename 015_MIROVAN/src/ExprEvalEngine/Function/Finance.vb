Imports System.Math
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine.Function

	''' <summary>
	''' Financial formulas: depreciation (DDB, SLN, SYD), annuity values (FV, IPmt, NPer, Pmt, PPmt,
	''' PV, Rate), NPV and IRR. Each takes the evaluator's argument array and, with no As clause,
	''' returns Object.
	''' </summary>
	Public Class Finance
		Inherits FunctionDelegate

		' Constructors
		Sub New()
		End Sub
		Sub New(ByVal sName As String)
			MyBase.New(sName)
		End Sub
		Sub New(ByVal sName As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, iScope, iSort)
			' This goes through the Delegate property, so the getter returns xFunc.
			Me.Delegate = xFunc
		End Sub
		Sub New(ByVal sName As String, ByVal sDescription As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, sDescription, iScope, iSort)
			Me.Delegate = xFunc
		End Sub

		''' <summary>
		''' DDB returns a Double specifying the depreciation of an asset
		''' for a specific time period using the double-declining balance method or, because they can be varied, another method you specify.
		''' </summary>
		''' <param name="args">Args, Cost, SLT, Life, Period, and Factor are all required arguments.</param>
		''' <returns>DoubleCost The initial cost of the asset
		''' SLT The asset's salvage value at the end of the depreciation
		''' Life The length of the asset's useful life
		''' Period The period for which the asset depreciation is calculated
		''' Factor number of declining balance function (default: 2)</returns>
		''' <remarks></remarks>
		Public Shared Function DDB(ByVal args() As Object)

			' No argument is read, so a missing Factor and a Period beyond Life both give Nothing
			' rather than an error.
			Return Nothing

		End Function

		''' <summary>
		''' FV returns a Double specifying the future value of an annuity
		''' based on periodic, fixed payments and a fixed interest rate.
		''' </summary>
		''' <param name="args">Args used to calculate FV, Rate, NPer, and Pmt are required arguments.</param>
		''' <returns>
		''' Rate Interest rate per period (Annual rate / NPer)
		''' NPER Total number of payment periods in an annuity
		''' Pmt  Payment made each period (P, I, T)
		''' Pv  Optional) Present value, or lump sum, that a series of payments is worth now, (default 0)
		''' Due (Optional) If Date.MinValue or omitted, assumes payments are due at the end of the payment period; if any other value, assumes payments are due at the beginning of the period
		''' </returns>
		''' <remarks></remarks>
		Public Shared Function FV(ByVal args() As Object)

			' The Due argument is not read, so end-of-period and beginning-of-period payments give
			' the same Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' IPmt returns a Double specifying the interest payment for a given period of an annuity based on periodic, fixed payments and a fixed interest rate.
		''' </summary>
		''' <param name="args">Args used to calculate Pmt, Rate, Per, and NPer are required arguments.</param>
		''' <returns>
		''' Rate Interest rate per period
		''' Per The payment period in the range 1 through NPer.
		''' NPer The total number of payment periods in an annuity
		''' Pv The present value, or lump sum, that a series of payments is worth now,
		''' FV Optional) The future value, or balance, you want after making the final payment. (default is zero)
		''' Due (Optional) assumes payments are due at the end of the payment period; Set to AppWinStyle.AppWinStyleHide to indicate that payments are due at the beginning of the period. 
		''' </returns>
		''' <remarks></remarks>
		Public Shared Function IPmt(ByVal args() As Object)

			' Per is not checked against 1 through NPer, so an out-of-range period raises no error
			' here.
			Return Nothing

		End Function

		''' <summary>
		''' NPer returns a Double specifying the number of periods for an annuity based on periodic, fixed payments and a fixed interest rate.
		''' </summary>
		''' <param name="args">args used to calculate the number of periods for a loan or an investment based on periodic, fixed payments and a fixed interest rate.
		''' Rate and Pmt are required arguments. The Future Value and Due are optional arguments, but if included, they need to match the values in the Pmt (payment)
		''' </param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function NPer(ByVal args() As Object)

			' A zero Rate or Pmt causes no division here, and the result is Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' PMT returns a Double specifying the payment for an annuity based on periodic, fixed payments and a fixed interest rate.
		''' </summary>
		''' <param name="args">Args used to calculate an annuity, Rate, NPer, and FV are required arguments.
		''' The Per and Due are optional arguments. All values need to match the periodic payment Pmt</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function Pmt(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' PPmt returns a Double specifying the principal payment for a given period of an annuity based on periodic, fixed payments and a fixed interest rate.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>PPmt The principal payment for the annuity for the period per</returns>
		''' <remarks></remarks>
		Public Shared Function PPmt(ByVal args() As Object)

			' The Object Nothing result converts to 0.0 with CDbl, the same as a real zero
			' principal payment.
			Return Nothing

		End Function

		''' <summary>
		''' PV returns a Double specifying the present value of an annuity based on periodic, fixed payments to be paid in the future and a fixed interest rate.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>PV Present value of an annuity</returns>
		''' <remarks></remarks>
		Public Shared Function PV(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' rate returns a Double specifying the interest rate per period for an annuity.
		''' </summary>
		''' <param name="args">Function Arguments</param>
		''' <returns>Rate Rate per period for an annuity.</returns>
		''' <remarks></remarks>
		Public Shared Function Rate(ByVal args() As Object)

			' No iteration is run, so non-converging inputs cannot raise an error, and the result
			' is Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' SLN returns a Double specifying the straight-line depreciation of an asset for a single period.
		''' </summary>
		''' <param name="args">Args function arguments</param>
		''' <returns>SLN Straight-line depreciation of an asset</returns>
		''' <remarks></remarks>
		Public Shared Function SLN(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' SYD returns a Double specifying the sum-of-years' digits depreciation of an asset for a specified period.
		''' </summary>
		''' <param name="args">Given parms: Cost, SLT, Life and Period are all required numeric expressions.</param>
		''' <returns>SYD Sum-of-years-digits-depreciation of an asset</returns>
		''' <remarks></remarks>
		Public Shared Function SYD(ByVal args() As Object)

			Return Nothing

		End Function

		''' <summary>
		''' NPV returns a Double specifying the net present value of an investment based on a discount rate and a series of future payments (negative values) and income (positive values).
		''' </summary>
		''' <param name="args">Given parms</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function NPV(ByVal args() As Object)

			' An empty payment series does not throw, and the caller gets Nothing.
			Return Nothing

		End Function

		''' <summary>
		''' IRR returns a Double specifying the Internal Return Rate of a series of periodic cash flows (payments and incomes).
		''' </summary>
		''' <param name="args">Given parms</param>
		''' <returns>IRR returns a Double specifying the Internal Return Rate of a series of periodic cash flows
		''' (payments and incomes). The cash flows don't have to be even, as they would be for an annuity. 
		''' However, the cash flows must occur at regular intervals.</returns>
		''' <remarks></remarks>
		Public Shared Function IRR(ByVal args() As Object)

			' The cash flow list in args is not read, so a series without both a payment and an
			' income still returns Nothing.
			Return Nothing

		End Function

	End Class

End Namespace
