Imports System
Imports System.Windows.Forms
Imports System.Drawing.Design


Namespace SelmeLix
	''' <summary>
	''' Specifies where a tool tip is displayed.
	''' </summary>
	Public Enum ToolTipLocation
		''' <summary>A location that is calculated by the control.</summary>
		Auto
		''' <summary>At the mouse pointer.</summary>
		MousePointer
		''' <summary>A custom location in screen coordinates.</summary>
		CustomScreen
		''' <summary>A custom location in client coordinates.</summary>
		CustomClient
	End Enum

End Namespace
