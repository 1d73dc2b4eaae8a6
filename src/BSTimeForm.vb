'控件：    BSTimeForm时间使用控件。允许用户自定义操作时间，内置年月日时分。
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.ComponentModel

<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BSTimeForm
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container for designer-created components; it stays Nothing until something assigns it, so
    ''' code that disposes it has to check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so assigning a new panel to one of these fields moves any
    ''' Handles-clause handlers to the new instance and detaches them from the old one; the same
    ''' holds for the four buttons below.
    ''' </summary>
    Friend WithEvents BsmPanel53 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel54 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel55 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel56 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel57 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel58 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel59 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel60 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel61 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel62 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel63 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel64 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel65 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel66 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel67 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel68 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel69 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel70 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel71 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel72 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel73 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel74 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel75 As DalnoNix.BSMPanel
    Friend WithEvents BsmPanel76 As DalnoNix.BSMPanel
    Friend WithEvents BsButton1 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton2 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton3 As DalnoNix.BS.CG.WindowUI.BSButton
    Friend WithEvents BsButton4 As DalnoNix.BS.CG.WindowUI.BSButton

    ''' <summary>
    ''' Point is a value type, so this starts at (0,0) until it is assigned.
    ''' </summary>
    Private _mMousPosit As System.Drawing.Point
    ''' <summary>
    ''' Both alignment fields start as StringAlignment.Near, the enum's zero value, until they are
    ''' assigned.
    ''' </summary>
    Private _BSStringFormatAlignment As StringAlignment
    Private _BSStringFormatLineAlignment As StringAlignment
    ''' <summary>
    ''' Holds Nothing until an image is assigned.
    ''' </summary>
    Private _BSIcoImage As Bitmap
    Private _BSIcoPoint As Point

#Region "时间选择操作"
    ''' <summary>
    ''' Handlers take the arguments that BSGetDatetimeEventHandler declares; RaiseEvent does nothing
    ''' when no handler is attached.
    ''' </summary>
    Public Event BSGetDatetime As BSGetDatetimeEventHandler
#End Region


End Class
