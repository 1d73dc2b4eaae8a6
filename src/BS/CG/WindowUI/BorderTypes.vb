' Defines control-state and combo-button-state enums plus structures shaped like Win32 records for
' combo box info, non-client size calculation, window position, header items and list-view hit
' tests. The structures carry no behavior. Their field order is their contract, because VB
' structures are laid out sequentially and marshaling copies fields in declaration order.
Imports System.Windows.Forms

Namespace BS.CG.WindowUI
	Friend Enum EnumControlState
		None
		[Default]
		HeightLight
		Focused
	End Enum

	Friend Enum ComboBoxButtonState
		STATE_SYSTEM_NONE = &H0
		STATE_SYSTEM_INVISIBLE = &H8000
		STATE_SYSTEM_PRESSED = &H8
	End Enum

	Friend Structure ComboBoxInfo
		''' <summary>
		''' Win32 expects cbSize to be set to the structure's byte size before the record is filled.
		''' </summary>
		Dim cbSize As Int32
		Dim rcItem As RECT
		Dim rcButton As RECT
		Dim stateButton As ComboBoxButtonState
		Dim hwndCombo As IntPtr
		Dim hwndEdit As IntPtr
		Dim hwndList As IntPtr
	End Structure

	Friend Structure NCCALCSIZE_PARAMS
		Dim rectProposed As RECT
		Dim rectBeforeMove As RECT
		Dim rectClientBeforeMove As RECT
		Dim lpPos As WINDOWPOS
	End Structure

	Friend Structure WINDOWPOS
		Dim hwnd As IntPtr
		Dim hWndInsertAfter As IntPtr
		Dim x As Integer
		Dim y As Integer
		Dim cx As Integer
		Dim cy As Integer
		Dim flags As UInteger
	End Structure

	Friend Structure HDITEM
		Friend mask As Integer
		Friend cxy As Integer
		Friend pszText As IntPtr
		Friend hbm As IntPtr
		Friend cchTextMax As Integer
		Friend fmt As Integer
		Friend lParam As IntPtr
		Friend iImage As Integer
		Friend iOrder As Integer
		Friend type As UInt32
		Friend pvFilter As IntPtr
	End Structure

	Friend Structure LVHITTESTINFO
		Public pt As POINTAPI
		Public flags As Integer
		Public iItem As Integer
		Public iSubItem As Integer
	End Structure
End Namespace
