''' <summary>
''' User control that extracts an archive through a DoCompress instance, FC, which is bound to the
''' AxZlib control. Buttons choose the archive and destination folder and start extraction, each
''' playing a matching animation. FC reports back through its domsg, SetPbMax and SetPBValue events,
''' which update LblPer and PbProg. The second constructor presets archive and destination so
''' Decompress can run without the buttons. Errors go to DisplayMesaj.
''' </summary>
Public Class BaseDecompress
	Inherits System.Windows.Forms.UserControl
#Region " Windows forms designer "
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		FC = New DoCompress
		' FC must be bound to AxZlib before any button or Decompress call uses it.
		FC.AXZ = AxZlib
		FC.KeepSt = True
		AxZlib.Level = ZLIBTOOLLib.enumCompressionLevel.Maximum
	End Sub
#End Region

#Region "Public members"
	Public WithEvents FC As DoCompress
#End Region

	Private Sub BtnArchiveDec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnArchiveDec.Click
		Try
			Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_EMAILBOX
			CgAnimation1.Play()
			FC.OpArh(LVFOP)
			CgAnimation1.Stop()
		Catch ex As Exception
			DisplayMesaj(ex.Message)
		End Try

	End Sub
	Private Sub BtnDestFolde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDestFolde.Click
		Try
			Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_OPENSAVEFILE
			Me.CgAnimation1.Play()
			FC.SelectDestination()
			CgAnimation1.Stop()
		Catch ex As Exception
			DisplayMesaj(ex.Message)
		End Try

	End Sub
	Private Sub BtnDecompress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDecompress.Click
		Try

			CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_FILECOPY
			CgAnimation1.Play()

			' The list view is emptied only here; the Decompress overloads pass LVFOP to FC
			' unchanged.
			LVFOP.Items.Clear()
			FC.DecompressArchive(LVFOP)

			CgAnimation1.Stop()

		Catch ex As Exception
			Module1.DisplayMesaj(ex.Message)
		End Try
	End Sub

	Private Sub FC_domsg(ByVal ms As String) Handles FC.domsg
		LblPer.Text = ms
	End Sub

	Private Sub FC_SetPbMax(ByVal Vmax As Integer) Handles FC.SetPbMax


		Try
			' An out-of-range Maximum or Value makes the ProgressBar throw; the empty Catch just
			' skips that update.
			Me.PbProg.Maximum = Vmax
		Catch ex As Exception
		End Try
	End Sub

	Private Sub FC_SetPBValue(ByVal VValue As Integer) Handles FC.SetPBValue


		Try
			Me.PbProg.Value = VValue
		Catch ex As Exception
		End Try
	End Sub
#Region "Public voids"
	Public Sub New(ByVal Archive As String, ByVal destination As String)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Try
			FC = New DoCompress
			FC.AXZ = AxZlib
			' Unlike the parameterless constructor, this one leaves AxZlib.Level unchanged.
			FC.KeepSt = True

			FC.ArchiveName = Archive
			FC.FolderName = destination
			CgAnimation1.Stop()
		Catch ex As Exception
			DisplayMesaj(ex.Message)
		End Try

	End Sub
	Public Sub Decompress()
		Try

			FC.DecompressArchive(LVFOP)
		Catch ex As Exception
			DisplayMesaj(ex.Message)
		End Try

	End Sub
	Public Sub Decompress(ByVal Archive As String, ByVal destination As String)
		Try

			' These values stay on FC, so a later parameterless Decompress call reuses them.
			FC.ArchiveName = Archive
			FC.FolderName = destination
			FC.DecompressArchive(LVFOP)
		Catch ex As Exception
			DisplayMesaj(ex.Message)
		End Try
	End Sub

#End Region


End Class
