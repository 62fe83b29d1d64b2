' Declares user32 entry points for finding, enumerating, inspecting, reparenting, sizing and
' destroying native windows. It also holds the constants passed to them and the Rect and
' Coordinates structures they fill by reference. The class is NotInheritable with a private
' constructor, so it only holds shared members.
Imports System.Runtime.InteropServices

Namespace WindowInterop

	Friend NotInheritable Class NativeMethods

		Public Const ButtonTypeBase As Int32 = 16
		''' <summary>
		''' 273 is 0x0111, the WM_COMMAND message id, for use as the msg argument of SendMessage.
		''' </summary>
		Public Const WmCommandCode As Int32 = 273

		'' Common window types class names
		Public Const ButtonClassName As String = "BUTTON"
		Public Const StaticClassName As String = "STATIC"

		''' <summary>
		''' 3 is the SW_MAXIMIZE show command.
		''' </summary>
		Public Const SwMaximize As Int32 = 3
		''' <summary>
		''' GWL_STYLE and GWL_ID are indexes for GetWindowLong and SetWindowLong; negative indexes
		''' select system fields rather than extra window bytes.
		''' </summary>
		Public Const GwlStyle As Int32 = -16
		Public Const GwlId As Int32 = -12

		''' <summary>
		''' Each value has exactly one bit set, so they can be combined with Or and tested with And;
		''' for example, SingleBit Or QuadBit is 5.
		''' </summary>
		Public Const SingleBit As Int32 = 1
		Public Const DoubleBit As Int32 = 2
		Public Const QuadBit As Int32 = 4
		Public Const OctaBit As Int32 = 8
		Public Const SixteenBit As Int32 = 16
		Public Const ThirtyTwoBit As Int32 = 32
		Public Const SixtyFourBit As Int32 = 64
		Public Const OneTwentyEightBit As Int32 = 128
		Public Const TwoFiftySixBit As Int32 = 256
		Public Const FiveTwelveBit As Int32 = 512
		Public Const OneKiloBit As Int32 = 1024

		''' <summary>
		''' These are sequential values, not single bits, so combining them with Or mixes them up;
		''' for example, OptionOne Or OptionTwo equals OptionThree.
		''' </summary>
		Public Const OptionOne As Int32 = 1
		Public Const OptionTwo As Int32 = 2
		Public Const OptionThree As Int32 = 3
		Public Const OptionFour As Int32 = 4
		Public Const OptionFive As Int32 = 5
		Public Const OptionSix As Int32 = 6
		Public Const OptionSeven As Int32 = 7
		Public Const OptionEight As Int32 = 8
		Public Const OptionNine As Int32 = 9
		Public Const OptionTen As Int32 = 10
		Public Const OptionEleven As Int32 = 11
		Public Const OptionNone As Int32 = 0

		Private Sub New()
		End Sub

		Public Shared Function GetWindowHandle(ByVal first As Int32, ByVal second As Int32) As IntPtr
			' IntPtr.Zero is the null window handle.
			Return IntPtr.Zero
		End Function

		<DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto)> _
		Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
		End Function

		<DllImport("user32.dll", EntryPoint:="SetWindowText", CharSet:=CharSet.Auto)> _
		Public Shared Function SetWindowText(ByVal hWnd As IntPtr, ByVal text As String) As Boolean
		End Function

		''' <summary>
		''' The StringBuilder needs a capacity of at least maxCount. The call returns the number of
		''' characters copied, not counting the terminator, or 0.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="GetWindowText", CharSet:=CharSet.Auto)> _
		Public Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal text As System.Text.StringBuilder, ByVal maxCount As Int32) As Int32
		End Function

		''' <summary>
		''' Passing Nothing for either string matches any class or title.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto)> _
		Public Shared Function FindWindow(ByVal className As String, ByVal windowName As String) As IntPtr
		End Function

		''' <summary>
		''' With childAfter set to IntPtr.Zero the search starts at the first child; passing the
		''' previous result walks on through the siblings.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="FindWindowEx", CharSet:=CharSet.Auto)> _
		Public Shared Function FindWindowEx(ByVal parentHandle As IntPtr, ByVal childAfter As IntPtr, ByVal className As String, ByVal windowName As String) As IntPtr
		End Function

		<DllImport("user32.dll", EntryPoint:="GetWindowLong", CharSet:=CharSet.Auto)> _
		Public Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal index As Int32) As Int32
		End Function

		<DllImport("user32.dll", EntryPoint:="SetWindowLong", CharSet:=CharSet.Auto)> _
		Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal index As Int32, ByVal newLong As IntPtr) As IntPtr
		End Function

		''' <summary>
		''' Returns the previous parent handle, or IntPtr.Zero on failure.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="SetParent", CharSet:=CharSet.Auto)> _
		Public Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
		End Function


		''' <summary>
		''' Return True to continue the enumeration or False to stop it.
		''' </summary>
		Public Delegate Function ChildWindowCallback(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

		''' <summary>
		''' Descendants of child windows are enumerated too, not only direct children.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="EnumChildWindows", CharSet:=CharSet.Auto)> _
		Public Shared Function EnumChildWindows(ByVal hWndParent As IntPtr, ByVal callback As ChildWindowCallback, ByVal lParam As IntPtr) As Boolean
		End Function

		<DllImport("user32.dll", EntryPoint:="GetClassName", CharSet:=CharSet.Auto)> _
		Public Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal className As System.Text.StringBuilder, ByVal maxCount As Int32) As Int32
		End Function

		''' <summary>
		''' Fills bounds in screen coordinates, including the window frame.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="GetWindowRect", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
		Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, <[In](), Out()> ByRef bounds As Rect) As Boolean
		End Function

		''' <summary>
		''' The field order Left, Top, Right, Bottom matches the Win32 RECT layout, and Right and
		''' Bottom are edges, not a width and height.
		''' </summary>
		Friend Structure Rect

			Public Left As Int32
			Public Top As Int32
			Public Right As Int32
			Public Bottom As Int32

			Public Sub New(ByVal leftValue As Int32, ByVal topValue As Int32, ByVal rightValue As Int32, ByVal bottomValue As Int32)
				Left = leftValue
				Top = topValue
				Right = rightValue
				Bottom = bottomValue
			End Sub


			''' <summary>
			''' Rectangle.Right is X + Width, so a Rectangle at (10, 20) of size 30x40 gives Right
			''' 40 and Bottom 60.
			''' </summary>
			Public Sub New(ByVal r As Rectangle)
				Left = r.Left
				Top = r.Top
				Right = r.Right
				Bottom = r.Bottom
			End Sub

			Public Shared Function FromLtrb(ByVal leftValue As Int32, ByVal topValue As Int32, ByVal rightValue As Int32, ByVal bottomValue As Int32) As Rect
				Return New Rect(leftValue, topValue, rightValue, bottomValue)
			End Function

			''' <summary>
			''' Width is Right - Left; for example, Left 10 and Right 40 give 30.
			''' </summary>
			Public ReadOnly Property Size() As System.Drawing.Size
				Get
					Return New System.Drawing.Size(Right - Left, Bottom - Top)
				End Get
			End Property


			Public Overrides Function ToString() As String
				' The pairs are joined without separators, for example
				' "left=10top=20right=40bottom=60".
				Return String.Concat("left=", Left.ToString(), "top=", Top.ToString(), "right=", Right.ToString(), "bottom=", Bottom.ToString())
			End Function

		End Structure

		''' <summary>
		''' X then Y, matching the Win32 POINT layout.
		''' </summary>
		Friend Structure Coordinates

			Public X As Int32
			Public Y As Int32


		End Structure

		''' <summary>
		''' Client coordinates start at the top-left of the client area, so Left and Top are 0 and
		''' Right and Bottom give its width and height.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="GetClientRect", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
		Public Shared Function GetClientRect(ByVal hWnd As IntPtr, <[In](), Out()> ByRef bounds As Rect) As Boolean
		End Function

		<DllImport("user32.dll", EntryPoint:="SetWindowPos", CharSet:=CharSet.Auto)> _
		Public Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Int32, ByVal y As Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal flags As Int32) As Boolean
		End Function

		''' <summary>
		''' Converts lpPoint in place from screen to client coordinates of hWnd.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="ScreenToClient", CharSet:=CharSet.Auto)> _
		Public Shared Function ScreenToClient(ByVal hWnd As IntPtr, <[In](), Out()> ByRef lpPoint As Coordinates) As Boolean
		End Function

		''' <summary>
		''' DestroyWindow succeeds only for windows created by the calling thread.
		''' </summary>
		<DllImport("user32.dll", EntryPoint:="DestroyWindow", CharSet:=CharSet.Auto)> _
		Public Shared Function DestroyWindow(ByVal hWnd As IntPtr) As Boolean
		End Function

	End Class
End Namespace
