' Shows an endless progress animation in which five dots slide across the control, each starting a
' fixed gap behind the one before. A WinForms timer advances a shared clock by 10 per tick and
' invalidates. Each paint passes that clock to every BSProgressBarPoint, which computes and draws
' its own position. Nothing moves until BSStart, and BSStops halts the timer and rebuilds the
' dots.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class BSProgressBar : Inherits BS.CG.WindowUI.BSPanel

   Dim mytime As Single = 0
   Dim mypoint() As BSProgressBarPoint
   Private _BSBackColor As Color = Color.White
   Private _BSSize As Size = New Size(10, 10)
   Private mytimer As System.Windows.Forms.Timer

   Public Sub New()  'Creatind BSProgressBar
     mytimer = New System.Windows.Forms.Timer()
     ReDim mypoint(5 - 1)
     For i = 0 To mypoint.Length - 1
       mypoint(i) = New BSProgressBarPoint(i)
     Next
     mytimer.Interval = 10
     AddHandler mytimer.Tick, AddressOf Timer1_Tick
   End Sub

   Private Sub BSProgressBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
     For i = 0 To mypoint.Length - 1
       mypoint(i).ShowPoint(e, mytime, i, Me.Width, Me.Height, BSBackColor, BSSize)
     Next
     ' Each dot counts itself once past the right edge. When four of this bar's dots are past
     ' it, the clock and all dots restart.
     If mypoint.Sum(Function(p) p.chongzhijishu) >= 4 Then
       mytime = 0
       For i = 0 To mypoint.Length - 1
         mypoint(i).ChushiHua()
       Next
     End If
   End Sub
   Private Sub Timer1_Tick()
     ' The step stays 10 whatever BSInterval is, so a larger interval slows the animation: at 20
     ' ms the clock advances half as fast.
     mytime = mytime + 10
     Invalidate()
   End Sub
   Public Sub BSStart()
     mytimer.Start()
   End Sub
   Public Sub BSStops()
     mytimer.Stop()
     mytime = 0
     ' New dots instead of ChushiHua, so the next paint starts at time 0 with dot 0 at the left
     ' edge and dots 1 to 4 still left of it.
     ReDim mypoint(5 - 1)
     For i = 0 To mypoint.Length - 1
       mypoint(i) = New BSProgressBarPoint(i)
     Next
   End Sub
   <System.ComponentModel.Category("DALNONIX"), System.ComponentModel.Description("速度")> _
   Property BSInterval() As Integer
     Get
       Return mytimer.Interval
     End Get
     Set(ByVal value As Integer)
       mytimer.Interval = value
       Me.Invalidate()
     End Set
   End Property
   <System.ComponentModel.Description("颜色"), System.ComponentModel.Category("DALNONIX")> Public Property BSBackColor() As Color
     Get
       Return _BSBackColor
     End Get
     Set(ByVal vNewValue As Color)
       _BSBackColor = vNewValue
       Me.Invalidate()
     End Set
   End Property
   <System.ComponentModel.Description("大小"), System.ComponentModel.Category("DALNONIX")> Public Property BSSize() As Size
     Get
       Return _BSSize
     End Get
     Set(ByVal value As Size)
       _BSSize = value
       Me.Invalidate()
     End Set
   End Property
 End Class
