Imports System.IO
Public Class ToolsADSFrm

	Public Sub New()
		MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponent()

    If Me.aaxps.SupportStream = True Then
      MsgBox("Not an NTFS Drive")
      'Disable the control
      Me.ToolBar1.Enabled = False
    End If
		'Add any initialization after the InitializeComponent() call

	End Sub

  Private FldStart As String

  'Baga browse
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      Dim FLD As New FolderBrowserDialog
      FLD.ShowDialog()

      If FLD.SelectedPath.Length > 0 Then
        aaxps.SeekF(FLD.SelectedPath)
      End If
    Catch Ex As Exception
    End Try
  End Sub
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      Dim dlg As New OpenFileDialog
      dlg.ShowDialog()

      If dlg.FileName.Length > 0 Then
        aaxps.EnumStreams(dlg.FileName)
      End If
    Catch Ex As Exception
    End Try
  End Sub
  
  ''' <summary>
  ''' The designer stores each button's Tag as a string from "0" to "3", and each Case matches one
  ''' after conversion at run time. A new button needs a matching Tag, and separators have no Tag.
  ''' </summary>
  Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
    Try
      aaxps.resetControl()
      Select Case e.Button.Tag
        Case 0
          'aici folder browser
          Try
            Dim FLD As New FolderBrowserDialog
            FLD.ShowDialog()

            ' A cancelled dialog leaves SelectedPath empty, so the previous start folder is kept.
            If FLD.SelectedPath.Length > 0 Then
              FldStart = FLD.SelectedPath
            End If
          Catch Ex As Exception
            DisplayMesaj(Ex.Message)
          End Try
        Case 1
          'aici search
          If FldStart = String.Empty Then
            DisplayMesaj("Select from where to start the search!")
          Else
            aaxps.SeekF(FldStart)
          End If
        Case 2
          aaxps.resetControl()
          'Ala se cauta in tot fisierul dupa un ADS care nu are de aface cu numele fisierului
          Dim dlg As New OpenFileDialog
          dlg.ShowDialog()

          If dlg.FileName.Length > 0 Then
            aaxps.EnumStreams(dlg.FileName)
          End If
        Case 3
          'OK daca aici tre' sa stergem impura asta facem asa stai asa cum
          'Cream un file numele obtinut ca in alea 2 erorile, citim toti bytii si-i punem in el
          'stergem originalul si-l redenumim
          aaxps.resetControl()
          Try
            Dim dlg As New OpenFileDialog
            dlg.ShowDialog()

            If dlg.FileName.Length > 0 Then
              Dim FileName As String = dlg.FileName
              ' Opening by the plain name reads only the file's unnamed main data. Copying those
              ' bytes to a fresh file leaves every named stream behind.
              Dim source As New FileStream(FileName, FileMode.Open)
              Dim ci As Byte()
              ' An empty file gives a zero-length array, so the read and write copy nothing and an
              ' empty file is written back.
              ReDim ci(source.Length - 1)
              source.Read(ci, 0, ci.Length)
              source.Flush()
              source.Close()
              'Alea de sus o luam de acolo in felul:
              Dim tempFile As String = Path.GetTempFileName
              Dim TempStream As Object = New FileStream(tempFile, FileMode.OpenOrCreate)
              TempStream.Write(ci, 0, ci.Length)
              TempStream.Flush()
              TempStream.Close()
              ' The original must be deleted first, because MoveTo fails when the target already
              ' exists.
              File.Delete(FileName)
              'Deleted
              Dim new_file As IO.FileInfo = New IO.FileInfo(tempFile)
              new_file.MoveTo(FileName)
            End If
          Catch Ex As Exception
            DisplayMesaj(Ex.Message)
          End Try
      End Select
    Catch Ex As Exception
      DisplayMesaj(Ex.Message)
    End Try
  End Sub
End Class
