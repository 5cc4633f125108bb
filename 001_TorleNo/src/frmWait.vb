' On loading, the wait form passes its own window handle to SetTopMostWindow with True.
Option Strict Off
Option Explicit On

Partial Friend Class frmWait
    Inherits System.Windows.Forms.Form
	
	Private Sub frmWait_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		SetTopMostWindow(Me.Handle.ToInt32(), True)
		
	End Sub
End Class
