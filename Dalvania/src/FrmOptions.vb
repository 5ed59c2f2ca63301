Option Strict On
Option Explicit On 

Public Class FrmOptions

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		' EncDecControl1 exists only after InitializeComponent.
		OptCtrl = EncDecControl1
		'Add any initialization after the InitializeComponent() call
	End Sub

	Public WithEvents OptCtrl As EncDecControl
	Public Event CloseMe(ByVal Ps As String, ByVal Al As Integer, ByVal hs As Integer)

	Private Sub OptCtrl_ChangePassword(ByVal ps As String, ByVal Alg As Integer, ByVal Hsh As Integer) Handles OptCtrl.ChangePassword
		Try
			' A throwing CloseMe handler skips Close, so the dialog stays open showing the
			' error.
			RaiseEvent CloseMe(ps, Alg, Hsh)
			Me.Close()
		Catch ex As Exception
			DisplayMesaj(ex.Message)
		End Try
	End Sub

End Class
