''' <summary>
''' Computes and draws one dot of BSProgressBar from the shared clock. Its x is S1 + S2 + S3. S1
''' moves 0.1 per clock unit from a start of -30 times the index. S2 adds 0.2 per unit for 800 units
''' after the dot's start time of 150 times the index, then holds at 160. S3 adds 0.2 per unit again
''' from 1700 units after that start. Once x passes the width, the dot stops drawing and counts
''' itself once.
''' </summary>
Public Class BSProgressBarPoint
   Private jiasujiange As Single = 150
   Private yidongsudu As Single = 100
   Private jiange As Single = 30
   Private myxuhao As Single = 0
   Private qishi_x As Single = 0
   Dim S1 As Single = 0
   Dim S2 As Single = 0
   Dim S3 As Single = 0
   Private chongzhi As Boolean = False
   Public chongzhijishu As Long = 0
   Public Sub New(ByVal xuhao As Single)
     myxuhao = xuhao
     qishi_x = -1 * jiange * xuhao
   End Sub
   Public Sub ShowPoint(ByRef e As System.Windows.Forms.PaintEventArgs, ByRef mytime As Single, ByVal mynumber As Long, ByVal kuan As Long, ByVal gao As Long, ByVal mycolor As Color, ByVal daxiao As Size)
     If myxuhao * jiasujiange <= mytime And mytime <= jiasujiange * 4 + 200 + myxuhao * jiasujiange Then
       S2 = (mytime - myxuhao * jiasujiange) / 1000 * yidongsudu * 2
     End If
     If jiasujiange * 4 + 1100 + myxuhao * jiasujiange <= mytime And mytime <= jiasujiange * 4 + 11000 + myxuhao * jiasujiange + jiasujiange * 4 Then
       S3 = (mytime - (jiasujiange * 4 + 1100 + myxuhao * jiasujiange)) / 1000 * yidongsudu * 2
     End If
     S1 = qishi_x + yidongsudu * (mytime / 1000)
     If chongzhi = False Then
       Try
         e.Graphics.FillRectangle(New SolidBrush(mycolor), CSng(S1 + S2 + S3), CSng(0), CSng(daxiao.Width), CSng(daxiao.Height))
       Catch ex As Exception
       End Try
     End If
     If S1 + S2 + S3 > kuan Then
       If chongzhi = False Then chongzhi = True : chongzhijishu = chongzhijishu + 1
     End If
   End Sub
   Public Sub ChushiHua()
     S1 = 0
     S2 = 0
     S3 = 0
     ' This also clears this dot's count.
     chongzhijishu = 0
     chongzhi = False
   End Sub
 End Class
