' Lists the machine's Windows services in a ListView and lets the user start, stop, pause or
' resume the selected one, with any failure reported through the Eroare event rather than thrown.
' EnumServices fills the list and a Collection of ServiceController objects keyed by display name.
' Later status refreshes and selection lookups find each service again through that key.
' UpdateUIForSelectedService sets msvc, shows the services the selection depends on, and enables
' the buttons that suit its current status. The fUpdatingUI flag is set during these updates so
' that timer ticks and the reload button skip work while one is in progress.
Option Strict On
Imports System.ServiceProcess


Partial Public Class CtrlServices
	Event Eroare(ByVal ms As String)
	''' <summary>
	''' Set only by UpdateUIForSelectedService when exactly one row is selected; until then it is
	''' Nothing, and the command buttons raise Eroare with the resulting error.
	''' </summary>
	Private msvc As ServiceController
	''' <summary>
	''' Keyed by DisplayName, which is also each row's Text, so rows map back to their controllers;
	''' a duplicate display name makes Add fail, ending the fill early.
	''' </summary>
	Private mcolSvcs As New Collection
	Private fUpdatingUI As Boolean

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub chkAutoRefresh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoRefresh.CheckedChanged
		If chkAutoRefresh.CheckState = CheckState.Checked Then
			tmrStatus.Enabled = True
		Else
			tmrStatus.Enabled = False
		End If
	End Sub

	Private Sub cmdPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPause.Click
		Try
			' Pause returns once the command is sent, so the refresh below may still show a
			' pending status; a later timer tick updates the row.
			msvc.Pause()
			fUpdatingUI = True
			UpdateUIForSelectedService()
			fUpdatingUI = False
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		End Try
	End Sub

	Private Sub cmdResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResume.Click
		Try
			msvc.Continue()
			fUpdatingUI = True
			UpdateUIForSelectedService()
			fUpdatingUI = False
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		End Try
	End Sub

	Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
		Try
			msvc.Start()
			fUpdatingUI = True
			UpdateUIForSelectedService()
			fUpdatingUI = False
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		End Try
	End Sub

	Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
		Try
			msvc.Stop()
			fUpdatingUI = True
			UpdateUIForSelectedService()
			fUpdatingUI = False
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		End Try
	End Sub

	Private Sub CtrlServices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		EnumServices()
	End Sub

	Private Sub lvServices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvServices.SelectedIndexChanged
		' Update our UI to reflect changing service state.
		fUpdatingUI = True
		UpdateUIForSelectedService()
		fUpdatingUI = False
	End Sub

	Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick
		' Skips the refresh while another update holds the flag.
		If fUpdatingUI = False Then
			UpdateServiceStatus()
		End If
	End Sub

	Private Sub EnumServices()
		Dim svc As ServiceProcess.ServiceController
		Dim arrSvcs() As ServiceProcess.ServiceController
		Dim lvItem As ListViewItem
		Dim i As Integer
		Try
			fUpdatingUI = True
			sbInfo.Text = "Loading Service List, pleasse wait"
			' Repaints the status text now, before the GetServices call below.
			sbInfo.Refresh()
			lvServices.Items.Clear()
			If Not mcolSvcs Is Nothing Then
				mcolSvcs = New Collection
			End If
			' Fetch the list of services.
			arrSvcs = ServiceController.GetServices
			For Each svc In arrSvcs
				lvItem = lvServices.Items.Add(svc.DisplayName, 0)
				lvItem.SubItems.Add(svc.Status.ToString())
				lvItem.SubItems.Add(svc.ServiceType.ToString())
				lvItem.SubItems.Add(svc.ServiceName)
				lvItem = Nothing
				' Store a reference to the service in our collection
				mcolSvcs.Add(svc, svc.DisplayName, Nothing, Nothing)
			Next

			' Set .BackColor for the ListViewItems.
			Dim myColor As Color
			For i = 0 To lvServices.Items.Count - 1
				' Alternates row shading, for example row 0 WhiteSmoke, row 1 Gainsboro, row 2
				' WhiteSmoke.
				If (i Mod 2 = 0) Then
					myColor = Color.WhiteSmoke
				Else
					myColor = Color.Gainsboro
				End If
				lvServices.Items(i).BackColor = myColor
			Next
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		Finally
			sbInfo.Text = "Ready"
			fUpdatingUI = False
		End Try
	End Sub

	Private Sub UpdateServiceStatus()
		Dim lvItem As ListViewItem
		Dim DisplayName As String
		Dim svc As ServiceController
		Try
			fUpdatingUI = True
			sbInfo.Text = "Checking Service Status . . "
			sbInfo.Refresh()
			' We loop through the items in the listview,
			' grabbing the service name and then refreshing
			' the status for that service.
			For Each lvItem In lvServices.Items
				DisplayName = lvItem.Text
				' The row's Text is the display name stored by EnumServices, so it is the
				' collection key.
				svc = CType(mcolSvcs.Item(DisplayName), ServiceController)
				svc.Refresh()
				' SubItems(1) is the status column; index 0 holds the row's own text.
				lvItem.SubItems(1).Text = svc.Status.ToString()
			Next
			' Update UI which may be dependant on the selected service status.
			UpdateUIForSelectedService()
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		Finally
			sbInfo.Text = "Ready"
			fUpdatingUI = False
		End Try
	End Sub

	Private Sub UpdateUIForSelectedService()
		Dim svc As ServiceProcess.ServiceController
		Dim arrSubSvcs() As ServiceProcess.ServiceController
		Dim lvItem As ListViewItem
		Dim DisplayName As String
		Dim LocColor As Color
		Dim i As Integer

		Try
			' With no selection or several selections, msvc and the button states keep their
			' previous values.
			If lvServices.SelectedItems.Count = 1 Then
				DisplayName = lvServices.SelectedItems(0).SubItems(0).Text
				msvc = CType(mcolSvcs.Item(DisplayName), ServiceController)
				' Find and setup dependant services.
				' Reset the list before adding the new values
				arrSubSvcs = msvc.ServicesDependedOn
				LVSubServices.Items.Clear()
				i = 0
				For Each svc In arrSubSvcs
					' Shading starts with Gainsboro here, the reverse of the main list.
					If i Mod 2 = 0 Then
						LocColor = Color.Gainsboro
					Else : LocColor = Color.WhiteSmoke
					End If
					lvItem = LVSubServices.Items.Add(svc.DisplayName, 0)
					lvItem.SubItems.Add(svc.Status.ToString())
					lvItem.SubItems.Add(svc.ServiceType.ToString())
					lvItem.SubItems.Add(svc.ServiceName)
					lvItem = Nothing
					' The list was cleared and i counts the rows added, so Items(i) is the row
					' just added.
					LVSubServices.Items(i).BackColor = LocColor
					i += 1
				Next
				'Choose whether the Start, Stop, Pause, Continue buttons should be enabled.
				' Start might be enabled...
				With msvc
					' Refreshes cached status first. For example, a Stopped service enables Start
					' only, plus Pause if it can pause.
					.Refresh()
					cmdStart.Enabled = (.Status = ServiceControllerStatus.Stopped)
					cmdStop.Enabled = (.CanStop AndAlso .Status <> ServiceControllerStatus.Stopped)
					cmdPause.Enabled = (.CanPauseAndContinue AndAlso .Status <> ServiceControllerStatus.Paused)
					cmdResume.Enabled = (.Status = ServiceControllerStatus.Paused)
				End With
			End If
		Catch ex As Exception
			RaiseEvent Eroare(ex.Message)
		End Try
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' Reloads only when no other update holds the flag.
		If fUpdatingUI = False Then
			EnumServices()
		End If
	End Sub
End Class
