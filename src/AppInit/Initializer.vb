' Provides an Initialize entry point with an empty body; NoInlining keeps each call to it as a
' real call.
Option Strict On

Imports DalnoNix
Namespace Global.AppInit
	Friend Class Initializer
#Region " Variables and constants "

		Private Shared initialized As Boolean
#End Region

#Region " Methods "

		<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
		Friend Shared Sub Initialize()
		End Sub

#End Region

	End Class
End Namespace
