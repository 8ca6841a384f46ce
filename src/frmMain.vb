' Shows a summary of system information in a tree view that refreshes on a timer, with a tray icon
' whose image follows CPU load and a right-click menu for dialogs, profiling or closing processes,
' and shutting down Windows. frmMain_Load reads the per-user registry settings, sets the display
' flags and calls UpdateNodes with reset True to build the tree. After that the shared reset flag
' drives every refresh: timer_Tick passes it to UpdateNodes, which either rebuilds all nodes
' (True) or only rewrites captions and colors of the nodes already present (False), then clears
' it. Handlers that change what should be shown, such as a theme change, a new device count or the
' configuration wizard, only set reset, so the rebuild happens on the next tick. Window position
' and expanded nodes are saved through SaveSettings and restored by LoadSettings at the end of
' each rebuild.
Imports Scripting

Public Class frmMain

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Rebuilds the banner gradient from the new system caption colors, so the banner keeps
	''' matching the title bar after a theme change. The old brush is disposed before it is
	''' replaced, and setting reset makes the next timer tick rebuild the whole tree too.
	''' </summary>
	Private Sub picBanner_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBanner.SystemColorsChanged
		'Windows theme changed!
		Application.EnableVisualStyles()
		Application.DoEvents()

		' Alpha 200 out of 255 draws both caption colors partly transparent.
		Dim startColor As Color = Color.FromArgb(200, SystemColors.InactiveCaption)
		Dim midColor As Color = Color.FromArgb(200, SystemColors.ActiveCaption)

		' Three stops: the inactive caption color at the top edge, the active caption color a
		' quarter of the way down, and the inactive color again at the bottom, because Vertical
		' mode runs from top to bottom.
		blend = New Drawing2D.ColorBlend(3)
		blend.Colors(0) = startColor
		blend.Colors(1) = midColor
		blend.Colors(2) = startColor
		blend.Positions(0) = 0.0F
		blend.Positions(1) = 0.25F
		blend.Positions(2) = 1.0F

		If Not linearGradient Is Nothing Then linearGradient.Dispose()
		' The two colors passed here have no effect once InterpolationColors is set on the next
		' line. The brush spans picBanner.Bounds, so a banner with a different size needs a new
		' brush.
		linearGradient = New Drawing2D.LinearGradientBrush(picBanner.Bounds, New Color(), New Color(), Drawing2D.LinearGradientMode.Vertical)
		linearGradient.InterpolationColors = blend
		reset = True
	End Sub

	''' <summary>
	''' Draws the gradient, then a 16 x 16 copy of the form icon at (3, 3), then the title at (20,
	''' 4) in the tree view's font, so the title follows whatever font the user chose for the tree.
	''' </summary>
	Private Sub picBanner_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBanner.Paint
		e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
		e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

		' Draw gradient
		e.Graphics.FillRectangle(linearGradient, picBanner.Bounds)

		' Draw PCS2005 Icon
		Using bannerIcon As New Icon(Me.Icon, 16, 16)
			e.Graphics.DrawIcon(bannerIcon, 3, 3)
		End Using
		Try
			' If reading Environment.MachineName throws, the catch draws the title without the
			' machine name.
			e.Graphics.DrawString("PCSummarizer 2005 on " + Environment.MachineName, tvwMain.Font, SystemBrushes.ActiveCaptionText, 20, 4)
		Catch
			e.Graphics.DrawString("PCSummarizer 2005", tvwMain.Font, SystemBrushes.ActiveCaptionText, 20, 4)
		End Try
	End Sub

	Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
		' Open the help file
		Try
			' The help file is looked up in the Help folder under the startup path. A missing
			' file, or no program registered for .chm files, ends in the catch's message box.
			Dim helpProcessInfo As ProcessStartInfo = New ProcessStartInfo(Application.StartupPath & "\Help\PCS2005.chm")
			helpProcessInfo.WindowStyle = ProcessWindowStyle.Maximized
			Process.Start(helpProcessInfo)
		Catch ex As Exception
			MessageBox.Show(Me, "Help is unavailable: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
		' Load About dialog box
		Dim frmAboutDialog As New frmAbout

		' Copying TopMost keeps the modal dialog from opening behind the main window when the main
		' window stays on top.
		frmAboutDialog.TopMost = Me.TopMost
		frmAboutDialog.ShowDialog()
		' A form shown with ShowDialog is only hidden when it closes, so it is disposed here once
		' ShowDialog returns.
		frmAboutDialog.Dispose()
	End Sub

	Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
		' Load Options dialog box
		Dim frmOptionsDialog As New frmOptions

		frmOptionsDialog.TopMost = Me.TopMost
		frmOptionsDialog.ShowDialog()
		frmOptionsDialog.Dispose()
	End Sub

	Private Sub mnuAlwaysOnTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlwaysOnTop.Click
		' Check/uncheck the TopMost mnuItem
		Dim mnuItem As MenuItem = DirectCast(sender, MenuItem)

		' Toggles the check mark. The new state is stored as "True" or "False" and applied to the
		' form below.
		mnuItem.Checked = Not mnuItem.Checked

		' Update the registry and no need to redisplay entries
		modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "TopMost", mnuItem.Checked.ToString)
		' UpdateNodes reads the same TopMost value, but only ever uses it to turn TopMost on.
		' Turning it off happens only here.
		Me.TopMost = mnuItem.Checked
	End Sub

	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		' Stop timer event and exit app
		SaveSettings(Me)

		' Set reset value to True to force nodes to be checked again if and when form is started back up.
		reset = True
		' Stopping the refresh timer keeps a tick from updating the tree while the form closes.
		timer.Stop()
		' Hiding the tray icon before closing keeps a stale icon from staying in the notification
		' area.
		notifyIcon.Visible = False
		Me.Close()
	End Sub

	''' <summary>
	''' Loads icons and colors, reads every display setting from the registry, builds the tree with
	''' a full reset, then starts the refresh timer and the device-count timer, so the tree already
	''' exists when the first tick arrives.
	''' </summary>
	Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Get app path and load icons into trayIcons array
		appIcon = New Icon(Application.StartupPath & "\PCS2005.ico")

		'load NotifyIcon
		Dim i As Integer
		' Loads six tray images whose file names end in 1 to 6 (i + 1). UpdateNodes picks index 0
		' to 5 from the average CPU load.
		For i = 0 To 5
			trayIcons(i) = New Icon(Application.StartupPath & "\PCS2005" + (i + 1).ToString & ".ico")
		Next

		' This is the same blend that picBanner_SystemColorsChanged builds. Both places have to
		' change together, or the banner looks different after a theme change.
		Dim startColor As Color = Color.FromArgb(200, SystemColors.InactiveCaption)
		Dim midColor As Color = Color.FromArgb(200, SystemColors.ActiveCaption)

		blend = New Drawing2D.ColorBlend(3)
		blend.Colors(0) = startColor
		blend.Colors(1) = midColor
		blend.Colors(2) = startColor
		blend.Positions(0) = 0.0F
		blend.Positions(1) = 0.25F
		blend.Positions(2) = 1.0F

		linearGradient = New Drawing2D.LinearGradientBrush(picBanner.Bounds, New Color(), New Color(), Drawing2D.LinearGradientMode.Vertical)
		linearGradient.InterpolationColors = blend

		bannerFont = New Font("Verdana", 16, FontStyle.Bold, GraphicsUnit.Point)

		' Raise priority of this application/form
		' Only a privileged user may raise it under Linux.
		Try
			' The system can refuse High priority. The empty catch keeps the normal priority and
			' lets loading continue.
			Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
		Catch
		End Try

		' Runs before the first UpdateNodes, whose OS and owner nodes show the values read here.
		GetOwnerAndOS()

		' Determine how memory usage, paging info, cpu usage, etc. is displayed
		showSize = modRegistry.ReadUserRegValue(AppRegKey + "\Settings", "DisplaySize")

		' An empty DisplaySize means no choice has been stored yet, so Kilobytes is the default.
		' UpdateNodes recognises only Bytes, Kilobytes, Megabytes and Gigabytes; any other text
		' leaves the size captions with just their label.
		If showSize = "" Then
			showSize = "Kilobytes"
		End If

		' Set form transparency
		If ReadUserRegValue(AppRegKey + "\Settings", "WindowTransparent") = "True" Then
			' Windows NT64/2000/XP (non-alpha) only code
			Me.BackColor = Color.Bisque
		ElseIf Not ReadUserRegValue(AppRegKey + "\Settings", "WindowColorA") = "" Then
			' For opaque color, default to window background color that was set.
			Me.BackColor = System.Drawing.Color.FromArgb(Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "WindowColorA")), Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "WindowColorR")), Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "WindowColorG")), Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "WindowColorB")))
		End If
		' The tree takes the form's background, whether that color came from the WindowTransparent
		' branch, the stored ARGB values or the designer default.
		tvwMain.BackColor = Me.BackColor

		' Set font color
		If Not ReadUserRegValue(AppRegKey + "\Settings", "FontColorA") = "" Then
			' The font color is stored as four separate A, R, G and B values. Only FontColorA is
			' tested, so the other three must exist whenever it does. For example, 255, 0, 128, 0
			' gives opaque green.
			tvwMain.ForeColor = System.Drawing.Color.FromArgb(Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "FontColorA")), Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "FontColorR")), Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "FontColorG")), Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings", "FontColorB")))
		Else
			' With no stored font color the tree text is black.
			tvwMain.ForeColor = Color.Black
		End If

		' Set font for treeview
		If Not ReadUserRegValue(AppRegKey + "\Settings", "FontName") = "" Then
			' FontStyle is stored as its integer value, for example 1 for Bold or 3 for Bold plus
			' Italic. FontSize is a point size. Both must convert cleanly, or Load throws here.
			tvwMain.Font = New Font(ReadUserRegValue(AppRegKey + "\Settings", "FontName"), Convert.ToSingle(ReadUserRegValue(AppRegKey + "\Settings", "FontSize")), CType(CInt(ReadUserRegValue(AppRegKey + "\Settings", "FontStyle")), FontStyle), GraphicsUnit.Point)
		Else
			' Without a stored font name the tree uses 8-point bold Verdana.
			tvwMain.Font = New Font("Verdana", 8, FontStyle.Bold, GraphicsUnit.Point)
		End If

		' Should balloon pop ups be displayed?
		If ReadUserRegValue(AppRegKey + "\Settings", "ShowBalloons") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "ShowBalloons") = "" Then
			' Every display flag follows this pattern. A flag is on when its value is "True" or
			' missing, and a missing value is written back as "True", so the first run turns on
			' every section and records that. Any other stored text leaves the flag unchanged
			' here.
			showBalloons = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "ShowBalloons", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayOSInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayOSInfo") = "" Then
			showOS = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayOSInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayOwnerInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayOwnerInfo") = "" Then
			showOwner = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayOwnerInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayUptime") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayUptime") = "" Then
			showUptime = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayUptime", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayMemoryInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayMemoryInfo") = "" Then
			showMemory = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayMemoryInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayPagingFileInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayPagingFileInfo") = "" Then
			showPagingFile = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayPagingFileInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayHardDrivesInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayHardDrivesInfo") = "" Then
			showHardDrives = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayHardDrivesInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayCDRomDrivesInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayCDRomDrivesInfo") = "" Then
			showCDRomDrives = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayCDRomDrivesInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayRemovableDrivesInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayRemovableDrivesInfo") = "" Then
			showRemovableDrives = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayRemovableDrivesInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "ExcludeDrivesAandB") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "ExcludeDrivesAandB") = "" Then
			' When this flag is set, the removable-drive section of UpdateNodes skips drives A:
			' and B:.
			excludeDrivesAandB = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "ExcludeDrivesAandB", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayNetworkInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayNetworkInfo") = "" Then
			showNetwork = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayNetworkInfo", True.ToString)
		End If

		If ReadUserRegValue(AppRegKey + "\Settings", "DisplayCPUInfo") = "True" OrElse ReadUserRegValue(AppRegKey + "\Settings", "DisplayCPUInfo") = "" Then
			showCPU = True
			modRegistry.WriteUserRegValue(AppRegKey + "\Settings", "DisplayCPUInfo", True.ToString)
		End If

		If Not ReadUserRegValue(AppRegKey + "\Settings", "WindowOpacity") = "" Then
			' WindowOpacity is a percentage, so "80" becomes 0.8. AppMouseLeave and
			' picBanner_LostFocus repeat this conversion to restore the value after hovering or
			' focus made the form fully opaque.
			Me.Opacity = Convert.ToDouble(ReadUserRegValue(AppRegKey + "\Settings", "WindowOpacity")) / 100
		Else
			Me.Opacity = 1
		End If
		' With reset True, UpdateNodes builds every node, restores the expanded state, sizes the
		' form and then clears reset itself.
		reset = True
		UpdateNodes(reset)

		' Restart timer
		timer.Start()

		' timerCheckDevices only flags a rebuild when devices change. After the timers start, the
		' number returned by RegisterWindowMessage is stored under msgID, and WndProc compares
		' every incoming message with it.
		timerCheckDevices.Start()

		' Save any hook to this form for seek and destroy processes - winmgmt (Windows Management Instrumentation) and possibly others.
		modRegistry.WriteUserRegValue(AppRegKey, "msgID", modAPI.RegisterWindowMessage("PCSummarizer 2005").ToString())
	End Sub

	''' <summary>
	''' Records where in the form the mouse button went down. The tree sits below the banner, so
	''' tree coordinates get the banner height added to become form coordinates. For example, a
	''' press at (10, 5) in the tree with a 24-pixel banner stores (10, 29).
	''' </summary>
	Private Sub AppMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwMain.MouseDown, picBanner.MouseDown
		Dim sType As String = sender.GetType.ToString

		If sType = "System.Windows.Forms.TreeView" Then
			mouseX = e.X
			mouseY = e.Y + Me.picBanner.Height
		Else
			mouseX = e.X
			mouseY = e.Y
		End If

		' isDragging stays True until MouseUp, or until SetHeight clears it.
		isDragging = True
	End Sub

	Private Sub AppMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwMain.MouseMove, picBanner.MouseMove
		' Drag the form
		If isDragging And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
			' Keeps the grabbed point under the cursor: with offset (10, 29) and the cursor at
			' (500, 400), the form moves to (490, 371). Dragging works only without a border,
			' where the client area begins at the window's own corner.
			Me.SetDesktopLocation(Cursor.Position.X - mouseX, Cursor.Position.Y - mouseY)
		End If
	End Sub

	Private Sub AppMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwMain.MouseUp, picBanner.MouseUp
		isDragging = False
		' Saving on release stores the new position as soon as a drag ends.
		SaveSettings(Me)

	End Sub

	''' <summary>
	''' Rebuilds the two process submenus each time the context menu opens, so they list the
	''' processes running at that moment. Both are inserted at index 6; the second insert pushes the
	''' first one down, leaving the close menu at 6 and the profile menu at 7.
	''' </summary>
	Private Sub contextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles contextMenuMain.Popup
		mnuAlwaysOnTop.Checked = Me.TopMost

		mnuProfile.Dispose()
		mnuProfile = New MenuItem
		mnuProfile.Text = "Profile a Process"
		contextMenuMain.MenuItems.Add(6, Me.mnuProfile)

		mnuKill.Dispose()
		mnuKill = New MenuItem
		mnuKill.Text = "Close a Process"
		contextMenuMain.MenuItems.Add(6, Me.mnuKill)

		Dim mnuItem As MenuItem
		Dim caption As String
		Dim procs() As Process = Process.GetProcesses()
		Dim myProcesses As Process()
		Dim sortedProcesses As New ArrayList
		Dim mySortedList As New ArrayList
		Dim j, i As Integer
		Dim k As Integer
		Dim processFound As Boolean

		' Add each distinct process name to sortedProcesses's ArrayList
		For i = 0 To procs.Length - 1
			' A process that ended after the list was taken has no name to read and is left out.
			Try
				' IndexOf keeps one entry per process name, so several instances of one program
				' add only one name.
				If sortedProcesses.IndexOf(procs(i).ProcessName) = -1 Then sortedProcesses.Add(procs(i).ProcessName)
			Catch
			End Try
		Next i

		' ArrayList.Sort orders the names with the default string comparison, which is
		' alphabetical for the current culture.
		sortedProcesses.Sort()

		' Add process names that have multiple started instances alphabetically
		For i = 0 To sortedProcesses.Count - 1
			' Instances are queried again by name, so a process that started after GetProcesses is
			' included and one that has ended is not.
			myProcesses = Process.GetProcessesByName(sortedProcesses(i).ToString())

			For j = 0 To myProcesses.Length - 1
				processFound = False

				' The first instance starts the list. Each later one is placed by the start-time
				' loop below.
				If j = 0 Then
					mySortedList.Add(myProcesses(j))
				Else
					For k = 0 To mySortedList.Count - 1
						' Instances of one name are kept ordered by start time, oldest first. A
						' new instance goes in front of the first one that started later. One whose
						' start time can't be read is compared with no other and goes last.
						Try
							If DirectCast(mySortedList.Item(k), System.Diagnostics.Process).StartTime > myProcesses(j).StartTime Then
								' Inserting at position k puts the new instance in front of the
								' first listed instance that started later.
								mySortedList.Insert(mySortedList.IndexOf(mySortedList(k)), myProcesses(j))
								processFound = True
								Exit For
							End If
						Catch
						End Try
					Next

					' The instance is appended when no listed instance started later or none of
					' the compared start times could be read.
					If Not processFound Then mySortedList.Add(myProcesses(j))
				End If
			Next j

			' Add a menu item for each process instance
			Dim mnuIndex As Integer = 0

			For j = 0 To mySortedList.Count - 1
				' The caption is the name, " - PID: ", the id, then either " - " and the window
				' title or a single trailing space. Both click handlers parse the id out of this
				' text, so the format and the trailing space must stay as they are.
				If Not DirectCast(mySortedList.Item(j), System.Diagnostics.Process).MainWindowTitle Is Nothing AndAlso Not DirectCast(mySortedList.Item(j), System.Diagnostics.Process).MainWindowTitle.Trim = "" Then
					caption = DirectCast(mySortedList.Item(j), System.Diagnostics.Process).ProcessName & " - PID: " & DirectCast(mySortedList.Item(j), System.Diagnostics.Process).Id & " - " & DirectCast(mySortedList.Item(j), System.Diagnostics.Process).MainWindowTitle.ToString
				Else
					caption = DirectCast(mySortedList.Item(j), System.Diagnostics.Process).ProcessName & " - PID: " & DirectCast(mySortedList.Item(j), System.Diagnostics.Process).Id & " "
				End If

				' Each instance gets two items with the same caption, one in each submenu. The
				' handler attached decides whether the instance is profiled or closed.
				mnuItem = New MenuItem(caption, New EventHandler(AddressOf Me.mnuProfileItem_Click))
				mnuProfile.MenuItems.Add(mnuItem)

				mnuItem = New MenuItem(caption, New EventHandler(AddressOf Me.mnuKillItem_Click))
				mnuKill.MenuItems.Add(mnuItem)
			Next

			' The list is cleared for each name, so the start-time ordering only compares
			' instances of the same program.
			mySortedList.Clear()
		Next i

		' This item is added last, after all process items. mnuProfileItem_Click recognises it by
		' this exact text.
		mnuItem = New MenuItem("Profile a new process...", New EventHandler(AddressOf mnuProfileItem_Click))
		mnuProfile.MenuItems.Add(mnuItem)

	End Sub

	''' <summary>
	''' Opens a profiling window on the process named by the clicked item. The last item instead
	''' asks for a file, starts it and profiles the new process. profileForm is created first and
	''' disposed on every path that does not show it.
	''' </summary>
	Private Sub mnuProfileItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim profileForm As New frmProfile
		Dim mnuItem As MenuItem = DirectCast(sender, MenuItem)

		Try
			If mnuItem.Text = "Profile a new process..." Then
				Dim openDialog As New OpenFileDialog
				With openDialog
					.Filter = "All Files (*.*)|*.*"
					.Multiselect = False
					.Title = "Select a file to open and profile:"

					' Display (OpenFileDialog)
					If .ShowDialog() = DialogResult.OK Then
						Dim newProcess As Process

						Try
							' Process.Start with a file name can return Nothing when no new
							' process is started, for example when the file goes to a program that
							' is already running. The check below turns that case into the error
							' message.
							newProcess = Process.Start(.FileName)
						Catch ex As Exception
							MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
							Exit Sub
						End Try

						' A process that has already exited can't be profiled, so it gets the same
						' message as a missing one.
						If Not newProcess Is Nothing AndAlso Not newProcess.HasExited Then
							profileForm.Dispose()
							profileForm = New frmProfile
							profileForm.cpuProfile.Process = newProcess
							profileForm.Show()
						Else
							MessageBox.Show("PCSummarizer 2005 could not obtain a hook on the process. Please try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
							profileForm.Dispose()
						End If
					Else
						'user pressed cancel
						profileForm.Dispose()
					End If

					' The file dialog is disposed on both the OK and cancel paths before the
					' handler leaves.
					.Dispose()
				End With

				Exit Sub
			End If

			Try
				' The PID is parsed from the caption. With "editor - PID: 1234 - Untitled",
				' IndexOf("PID") is 9, and adding 5 skips "PID: " to index 14. The rest, "1234 -
				' Untitled", has its first space at 4, so Substring(14, 4) gives "1234". For
				' captions without a window title, the trailing space supplies that first space.
				profileForm.cpuProfile.Process = Process.GetProcessById(Convert.ToInt32(mnuItem.Text.Substring(mnuItem.Text.IndexOf("PID") + 5, mnuItem.Text.Substring(mnuItem.Text.IndexOf("PID") + 5).IndexOf(" "))))
				profileForm.Show()
			Catch
				'Handles exit errors, i.e., when a process closes itself and it is not removed from the menu if the menu is never clicked on.
				profileForm.Dispose()
				MessageBox.Show("PCSummarizer 2005 could not obtain a hook on the process. Please try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		Catch
		End Try
	End Sub

	''' <summary>
	''' Uses the same PID parsing as mnuProfileItem_Click, then asks for confirmation.
	''' CloseMainWindow sends a close request to the process's main window, and the code waits up to
	''' 5000 ms. If the process is still running and the user agrees, Kill ends it at once. A
	''' process with no main window can't receive the close request, so it reaches the kill prompt
	''' after the wait.
	''' </summary>
	Private Sub mnuKillItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim mnuItem As MenuItem
		Dim proc As Process

		Try
			mnuItem = DirectCast(sender, MenuItem)
			proc = Process.GetProcessById(Convert.ToInt32(mnuItem.Text.Substring(mnuItem.Text.IndexOf("PID") + 5, mnuItem.Text.Substring(mnuItem.Text.IndexOf("PID") + 5).IndexOf(" "))))

			If MessageBox.Show("PCSummarizer 2005 will request process '" & proc.ProcessName & "' to close." & ControlChars.NewLine & ControlChars.NewLine & "If the process does not close within 5 seconds you will have the option of killing the process." & ControlChars.NewLine & ControlChars.NewLine & "Are you sure you want to proceed?", "Process", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
				proc.CloseMainWindow()
				If Not proc.WaitForExit(5000) Then
					If MessageBox.Show("The process has not exited yet. Do you want to kill it?" + ControlChars.NewLine + ControlChars.NewLine + "WARNING: Killing a process will not give the process time to save its state or data or to do any cleanup work. More often than not killing a process will lead to undesirable results." + ControlChars.NewLine + ControlChars.NewLine + "Proceed at your own risk!", "Process", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then proc.Kill()
				Else
					MessageBox.Show("PCSummarizer 2005 has closed the process.", "Process", MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If
			End If

			' Dispose releases only this Process object's handle; it does not affect the target
			' process.
			proc.Dispose()
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			ShowInTaskbar = False
		End Try
	End Sub

	''' <summary>
	''' Double-clicking the tray icon opens the same Options dialog as the menu.
	''' </summary>
	Private Sub notifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles notifyIcon.DoubleClick
		' Load Options dialog box
		Dim frmOptionsDialog As New frmOptions

		frmOptionsDialog.TopMost = Me.TopMost
		frmOptionsDialog.ShowDialog()
		frmOptionsDialog.Dispose()
	End Sub

	''' <summary>
	''' Fills the tree one section at a time. Each section is guarded by its show flag and its own
	''' Try, so a failing section is skipped without stopping the others. With DoReset True, the
	''' method clears the tree, reuses or creates each node field, adds it again, and ends by
	''' restoring the expanded state and sizing the form. With False, it only rewrites Text and
	''' ForeColor of nodes already in place. Node fields outlive a Clear, which is why each creation
	''' is guarded by Is Nothing.
	''' </summary>
	Friend Sub UpdateNodes(ByVal DoReset As Boolean)
		Dim total As Single
		Dim hDriveCounter, cdRomDriveCounter, removableDriveCounter As Integer

		' The stored setting can only turn TopMost on here; turning it off is left to
		' mnuAlwaysOnTop_Click.
		If Me.TopMost = False AndAlso ReadUserRegValue(AppRegKey + "\Settings", "TopMost") = "True" Then Me.TopMost = True

		' Setup TreeView
		If DoReset Then
			' BeginUpdate pairs with EndUpdate at the end of the method, which also runs only on
			' reset. The Try around each section keeps a section's error from skipping EndUpdate.
			Me.tvwMain.BeginUpdate()
			Me.tvwMain.Nodes.Clear()
		End If

		' Repaints the banner on each pass, which picks up a brush replaced by
		' picBanner_SystemColorsChanged.
		Me.picBanner.Refresh()

		' ----------------------------------------------------
		'only add nodes once!
		' ----------------------------------------------------
		' OS Info
		' ----------------------------------------------------
		Dim nodeCaption As String

		' The three OS nodes are added to the tree as soon as each is created, in the order they
		' appear here.
		If showOS Then
			Try
				nodeCaption = "OS Name: " & osName
				If DoReset Then
					If nodeOSName Is Nothing Then nodeOSName = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeOSName.Tag = "OSName"
					Me.tvwMain.Nodes.Add(nodeOSName)
				End If
				' Text is set on every pass, reset or not. The OS values come from GetOwnerAndOS
				' at load and don't change afterwards.
				nodeOSName.Text = nodeCaption

				nodeCaption = "OS Version: " & osVersion
				If DoReset Then
					If nodeOSVersion Is Nothing Then nodeOSVersion = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeOSVersion.Tag = "OSVersion"
					Me.tvwMain.Nodes.Add(nodeOSVersion)
				End If
				nodeOSVersion.Text = nodeCaption

				nodeCaption = "OS Service Pack: " & osServicePack
				If DoReset Then
					If nodeOSServicePack Is Nothing Then nodeOSServicePack = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeOSServicePack.Tag = "OSServicePack"
					Me.tvwMain.Nodes.Add(nodeOSServicePack)
				End If
				nodeOSServicePack.Text = nodeCaption
			Catch
			End Try
		End If

		' ----------------------------------------------------
		' Owner
		' ----------------------------------------------------
		If showOwner Then
			Try
				nodeCaption = "Owner: " & osOwner
				If DoReset Then
					If nodeOwner Is Nothing Then nodeOwner = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeOwner.Tag = "Owner"
					Me.tvwMain.Nodes.Add(nodeOwner)
				End If

				nodeOwner.Text = nodeCaption
				nodeCaption = "Organization: " & osOrganization

				If DoReset Then
					If nodeOrganization Is Nothing Then nodeOrganization = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeOrganization.Tag = "Organization"
					Me.tvwMain.Nodes.Add(nodeOrganization)
				End If

				nodeOrganization.Text = nodeCaption
			Catch
			End Try
		End If

		' ----------------------------------------------------
		' Uptime
		' ----------------------------------------------------
		If showUptime Then
			Try
				If DoReset Then
					If nodeUptime Is Nothing Then nodeUptime = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeUptime.Tag = "Uptime"
					Me.tvwMain.Nodes.Add(nodeUptime)
					' The uptime counter is created once and then reused. It reports the seconds
					' since the system started.
					If upTimeCounter Is Nothing Then upTimeCounter = New PerformanceCounter("System", "System Up Time")
				End If

				Dim span As TimeSpan
				span = TimeSpan.FromSeconds(upTimeCounter.NextValue)

				' For example, 90,061 seconds is 1 day, 1 hour, 1 minute and 1 second, shown as
				' "System uptime: 1 day, 01:01:01". Any other day count, including 0, uses "days".
				If span.Days = 1 Then
					nodeCaption = "System uptime: " & span.Days & " day, " & span.Hours.ToString("00") & ":" & span.Minutes.ToString("00") & ":" & span.Seconds.ToString("00")
				Else
					nodeCaption = "System uptime: " & span.Days & " days, " & span.Hours.ToString("00") & ":" & span.Minutes.ToString("00") & ":" & span.Seconds.ToString("00")
				End If

				nodeUptime.Text = nodeCaption
			Catch
			End Try
		End If

		' ----------------------------------------------------
		' Memory stats
		' ----------------------------------------------------
		If showMemory Then
			Try
				'UPDATE API TYPE STRUCTURE
				'ALWAYS set the length before calling the API Function
				'if you don't you will not receive any usefull information
				memoryStructure.dwLength = 64
				' Fills memoryStructure. The paging-file section below reuses these values when
				' the memory section is also shown.
				GlobalMemoryStatusEx(memoryStructure)

				nodeCaption = "Memory load: " & memoryStructure.dwMemoryLoad.ToString("#,##0") & "%"
				If DoReset Then
					If nodeMemory Is Nothing Then nodeMemory = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeMemory.Tag = "Memory"
				End If

				nodeMemory.Text = nodeCaption

				' ChangeColor maps a percentage to a color from blue to red, so a higher load
				' shows redder.
				nodeMemory.ForeColor = ChangeColor(Convert.ToInt32(memoryStructure.dwMemoryLoad))

				nodeCaption = "Total RAM: "
				' Each size step divides by 1024. For example, 8,589,934,592 bytes of RAM shows as
				' 8,388,608 KB, 8,192.00 MB or 8.00 GB. Kilobytes are whole numbers; MB and GB get
				' two decimals.
				Select Case showSize
					Case "Bytes"
						nodeCaption = nodeCaption & memoryStructure.ullTotalPhys.ToString("#,##0") & " bytes"
					Case "Kilobytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullTotalPhys) / 1024).ToString("#,##0") & " KB"
					Case "Megabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullTotalPhys) / 1024 / 1024).ToString("#,##0.00") & " MB"
					Case "Gigabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullTotalPhys) / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
				End Select

				' Child nodes stay attached to nodeMemory when the tree is cleared, so they are
				' added only when first created. Adding them on every reset would show each one
				' twice.
				If DoReset AndAlso nodeTotalMemory Is Nothing Then
					nodeTotalMemory = New TreeNode
					nodeMemory.Nodes.Add(nodeTotalMemory)
				End If
				nodeTotalMemory.Text = nodeCaption

				nodeCaption = "Available RAM: "
				Select Case showSize
					Case "Bytes"
						nodeCaption = nodeCaption & memoryStructure.ullAvailPhys.ToString("#,##0") & " bytes"
					Case "Kilobytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullAvailPhys) / 1024).ToString("#,##0") & " KB"
					Case "Megabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullAvailPhys) / 1024 / 1024).ToString("#,##0.00") & " MB"
					Case "Gigabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullAvailPhys) / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
				End Select

				If DoReset AndAlso nodeFreeMemory Is Nothing Then
					nodeFreeMemory = New TreeNode
					nodeMemory.Nodes.Add(nodeFreeMemory)
				End If
				nodeFreeMemory.Text = nodeCaption
				' The color reflects how much RAM is in use: 2 GB free of 8 GB is 25% free, which
				' gives ChangeColor(75).
				nodeFreeMemory.ForeColor = ChangeColor(100 - Convert.ToInt32(Convert.ToDouble(memoryStructure.ullAvailPhys) / Convert.ToDouble(memoryStructure.ullTotalPhys) * 100))
				' The parent goes into the tree only after its children are in place, and only on
				' reset, just after the tree was cleared.
				If DoReset Then Me.tvwMain.Nodes.Add(nodeMemory)
			Catch
			End Try
		End If

		' ----------------------------------------------------
		' Paging file stats
		' ----------------------------------------------------
		If showPagingFile Then
			Try
				' When the memory section has run, memoryStructure already holds this pass's
				' values, so the API call is skipped.
				If Not showMemory Then
					'UPDATE API TYPE STRUCTURE
					'ALWAYS set the length before calling the API Function
					'if you don't you will not receive any usefull information
					memoryStructure.dwLength = 64
					GlobalMemoryStatusEx(memoryStructure)
				End If

				' The load is the share in use: 1 GB available of 4 GB total gives 100 - 25 =
				' 75.00%.
				nodeCaption = "Paging file load: " & (100 - (Convert.ToDouble(memoryStructure.ullAvailPageFile) / Convert.ToDouble(memoryStructure.ullTotalPageFile) * 100)).ToString("#,##0.00") & "%"
				If DoReset Then
					If nodePagingFile Is Nothing Then nodePagingFile = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodePagingFile.Tag = "PagingFile"
				End If

				nodePagingFile.Text = nodeCaption
				nodePagingFile.ForeColor = ChangeColor(Convert.ToInt32(100 - (Convert.ToDouble(memoryStructure.ullAvailPageFile) / Convert.ToDouble(memoryStructure.ullTotalPageFile) * 100)))

				nodeCaption = "Total Paging File: "
				Select Case showSize
					Case "Bytes"
						nodeCaption = nodeCaption & memoryStructure.ullTotalPageFile.ToString("#,##0") & " bytes"
					Case "Kilobytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullTotalPageFile) / 1024).ToString("#,##0") & " KB"
					Case "Megabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullTotalPageFile) / 1024 / 1024).ToString("#,##0.00") & " MB"
					Case "Gigabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullTotalPageFile) / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
				End Select

				' As with memory, these child nodes are attached once and survive later clears of
				' the tree.
				If DoReset AndAlso nodeTotalPagingFile Is Nothing Then
					nodeTotalPagingFile = New TreeNode
					nodePagingFile.Nodes.Add(nodeTotalPagingFile)
				End If
				nodeTotalPagingFile.Text = nodeCaption

				nodeCaption = "Available Paging File: "
				Select Case showSize
					Case "Bytes"
						nodeCaption = nodeCaption & memoryStructure.ullAvailPageFile.ToString("#,##0") & " bytes"
					Case "Kilobytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullAvailPageFile) / 1024).ToString("#,##0") & " KB"
					Case "Megabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullAvailPageFile) / 1024 / 1024).ToString("#,##0.00") & " MB"
					Case "Gigabytes"
						nodeCaption = nodeCaption & (Convert.ToDouble(memoryStructure.ullAvailPageFile) / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
				End Select

				If DoReset AndAlso nodeFreePagingFile Is Nothing Then
					nodeFreePagingFile = New TreeNode
					nodePagingFile.Nodes.Add(nodeFreePagingFile)
				End If
				nodeFreePagingFile.Text = nodeCaption
				nodeFreePagingFile.ForeColor = ChangeColor(100 - Convert.ToInt32(Convert.ToDouble(memoryStructure.ullAvailPageFile) / Convert.ToDouble(memoryStructure.ullTotalPageFile) * 100))
				If DoReset Then Me.tvwMain.Nodes.Add(nodePagingFile)
			Catch
			End Try
		End If

		' -------------------------------------------
		' HDRIVES
		' -------------------------------------------
		If showHardDrives Then
			Try
				' On reset, InitializeHardDrives runs before the drive counter starts indexing the
				' node arrays.
				If DoReset Then InitializeHardDrives()

				Dim fso As FileSystemObjectClass
				Dim myDrives() As String = System.Environment.GetLogicalDrives()

				For i As Integer = 0 To myDrives.Length - 1
					' Only fixed drives are counted here. CD-ROM and removable drives are handled
					' by the sections below, each with its own counter and node arrays.
					If GetDriveType(myDrives(i)) = DriveTypes.DRIVE_FIXED Then
						freeBytes = 0
						' These values are reset for each drive, so if GetDiskFreeSpaceEx doesn't
						' fill them the load works out to 100 - 0 / 1 * 100 = 100% rather than a
						' division by zero.
						totalBytes = 1
						totalFreeBytes = 0
						fso = New FileSystemObjectClass
						' IsReady skips drives that can't be read right now, so the counter
						' advances only for ready drives. Node index 0 is the first ready fixed
						' drive in the order GetLogicalDrives returns.
						If fso.GetDrive(myDrives(i)).IsReady Then
							GetDiskFreeSpaceEx(myDrives(i), freeBytes, totalBytes, totalFreeBytes)
							' For example, 25 GB free of 100 GB gives 100 - 25 = 75.00% load.
							nodeCaption = "Hard Drive " & myDrives(i) & " load: " & (100 - ((totalFreeBytes / totalBytes) * 100)).ToString("#,##0.00") & "%"
							If DoReset Then
								If nodeHardDriveSpace(hDriveCounter) Is Nothing Then nodeHardDriveSpace(hDriveCounter) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
								' The drive root string in Tag is the key SaveSettings and
								' LoadSettings use for this node's expanded state.
								nodeHardDriveSpace(hDriveCounter).Tag = myDrives(i)
							End If
							nodeHardDriveSpace(hDriveCounter).Text = nodeCaption
							nodeHardDriveSpace(hDriveCounter).ForeColor = ChangeColor(Convert.ToInt32(100 - (totalFreeBytes / totalBytes * 100)))

							nodeCaption = myDrives(i) & " Total Space: "
							Select Case showSize
								Case "Bytes"
									nodeCaption = nodeCaption & totalBytes.ToString("#,##0") & " bytes"
								Case "Kilobytes"
									' Sizes divide by 1024 per step, as in the memory section:
									' 107,374,182,400 bytes shows as 104,857,600 KB or 100.00 GB.
									nodeCaption = nodeCaption & (totalBytes / 1024).ToString("#,##0") & " KB"
								Case "Megabytes"
									nodeCaption = nodeCaption & (totalBytes / 1024 / 1024).ToString("#,##0.00") & " MB"
								Case "Gigabytes"
									nodeCaption = nodeCaption & (totalBytes / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
							End Select

							If DoReset AndAlso nodeTotalHardDriveSpace(hDriveCounter) Is Nothing Then
								nodeTotalHardDriveSpace(hDriveCounter) = New TreeNode
								nodeHardDriveSpace(hDriveCounter).Nodes.Add(nodeTotalHardDriveSpace(hDriveCounter))
							End If
							nodeTotalHardDriveSpace(hDriveCounter).Text = nodeCaption

							nodeCaption = myDrives(i) & " Free Space: "
							Select Case showSize
								Case "Bytes"
									nodeCaption = nodeCaption & totalFreeBytes.ToString("#,##0") & " bytes"
								Case "Kilobytes"
									nodeCaption = nodeCaption & (totalFreeBytes / 1024).ToString("#,##0") & " KB"
								Case "Megabytes"
									nodeCaption = nodeCaption & (totalFreeBytes / 1024 / 1024).ToString("#,##0.00") & " MB"
								Case "Gigabytes"
									nodeCaption = nodeCaption & (totalFreeBytes / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
							End Select

							If DoReset AndAlso nodeFreeHardDriveSpace(hDriveCounter) Is Nothing Then
								nodeFreeHardDriveSpace(hDriveCounter) = New TreeNode
								nodeHardDriveSpace(hDriveCounter).Nodes.Add(nodeFreeHardDriveSpace(hDriveCounter))
							End If
							nodeFreeHardDriveSpace(hDriveCounter).Text = nodeCaption
							nodeFreeHardDriveSpace(hDriveCounter).ForeColor = ChangeColor(Convert.ToInt32(100 - (totalFreeBytes / totalBytes * 100)))

							' On non-reset passes, the node is already in the tree at this counter
							' position and is only recaptioned.
							If DoReset Then Me.tvwMain.Nodes.Add(nodeHardDriveSpace(hDriveCounter))
							hDriveCounter += 1
						End If

						fso = Nothing
					End If
				Next
			Catch

			End Try
		End If

		' -------------------------------------------
		' CDRomDRIVES
		' -------------------------------------------
		If showCDRomDrives Then
			Try
				If DoReset Then InitializeCDRomDrives()

				Dim fso As FileSystemObjectClass
				Dim myDrives() As String = System.Environment.GetLogicalDrives()

				For i As Integer = 0 To myDrives.Length - 1
					' Follows the same pattern as fixed drives. A CD-ROM drive that isn't ready
					' gets no node and doesn't advance cdRomDriveCounter.
					If GetDriveType(myDrives(i)) = DriveTypes.DRIVE_CDROM Then
						freeBytes = 0
						totalBytes = 1
						totalFreeBytes = 0
						fso = New FileSystemObjectClass
						If fso.GetDrive(myDrives(i)).IsReady Then
							GetDiskFreeSpaceEx(myDrives(i), freeBytes, totalBytes, totalFreeBytes)
							nodeCaption = "CD-Rom Drive " & myDrives(i) & " load: " & (100 - ((totalFreeBytes / totalBytes) * 100)).ToString("#,##0.00") & "%"
							If DoReset Then
								If nodeCDRomDriveSpace(cdRomDriveCounter) Is Nothing Then nodeCDRomDriveSpace(cdRomDriveCounter) = New TreeNode
								nodeCDRomDriveSpace(cdRomDriveCounter).Tag = myDrives(i)
							End If
							nodeCDRomDriveSpace(cdRomDriveCounter).Text = nodeCaption
							nodeCDRomDriveSpace(cdRomDriveCounter).ForeColor = ChangeColor(Convert.ToInt32(100 - (totalFreeBytes / totalBytes * 100)))

							nodeCaption = myDrives(i) & " Total Space: "
							Select Case showSize
								Case "Bytes"
									nodeCaption = nodeCaption & totalBytes.ToString("#,##0") & " bytes"
								Case "Kilobytes"
									nodeCaption = nodeCaption & (totalBytes / 1024).ToString("#,##0") & " KB"
								Case "Megabytes"
									nodeCaption = nodeCaption & (totalBytes / 1024 / 1024).ToString("#,##0.00") & " MB"
								Case "Gigabytes"
									nodeCaption = nodeCaption & (totalBytes / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
							End Select

							If DoReset AndAlso nodeTotalCDRomDriveSpace(cdRomDriveCounter) Is Nothing Then
								nodeTotalCDRomDriveSpace(cdRomDriveCounter) = New TreeNode
								nodeCDRomDriveSpace(cdRomDriveCounter).Nodes.Add(nodeTotalCDRomDriveSpace(cdRomDriveCounter))
							End If
							nodeTotalCDRomDriveSpace(cdRomDriveCounter).Text = nodeCaption

							nodeCaption = myDrives(i) & " Free Space: "
							Select Case showSize
								Case "Bytes"
									nodeCaption = nodeCaption & totalFreeBytes.ToString("#,##0") & " bytes"
								Case "Kilobytes"
									nodeCaption = nodeCaption & (totalFreeBytes / 1024).ToString("#,##0") & " KB"
								Case "Megabytes"
									nodeCaption = nodeCaption & (totalFreeBytes / 1024 / 1024).ToString("#,##0.00") & " MB"
								Case "Gigabytes"
									nodeCaption = nodeCaption & (totalFreeBytes / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
							End Select

							If DoReset AndAlso nodeFreeCDRomDriveSpace(cdRomDriveCounter) Is Nothing Then
								nodeFreeCDRomDriveSpace(cdRomDriveCounter) = New TreeNode
								nodeCDRomDriveSpace(cdRomDriveCounter).Nodes.Add(nodeFreeCDRomDriveSpace(cdRomDriveCounter))
							End If
							nodeFreeCDRomDriveSpace(cdRomDriveCounter).Text = nodeCaption
							nodeFreeCDRomDriveSpace(cdRomDriveCounter).ForeColor = ChangeColor(Convert.ToInt32(100 - (totalFreeBytes / totalBytes * 100)))

							If DoReset Then Me.tvwMain.Nodes.Add(nodeCDRomDriveSpace(cdRomDriveCounter))
							cdRomDriveCounter += 1
						End If

						fso = Nothing
					End If
				Next
			Catch

			End Try
		End If

		' -------------------------------------------
		' "RemovableDRIVES"
		' -------------------------------------------
		If showRemovableDrives Then
			Try
				If DoReset Then InitializeRemovableDrives()

				Dim fso As FileSystemObjectClass
				Dim myDrives() As String = System.Environment.GetLogicalDrives()

				For i As Integer = 0 To myDrives.Length - 1
					' Substring(0, 2) turns "A:\" into "A:", and the comparison ignores case. The
					' excluded letters are skipped before GetDriveType is called on them.
					If excludeDrivesAandB AndAlso (String.Compare(myDrives(i).Substring(0, 2), "A:", True) = 0 OrElse String.Compare(myDrives(i).Substring(0, 2), "B:", True) = 0) Then
						Continue For
					Else
						If GetDriveType(myDrives(i)) = DriveTypes.DRIVE_REMOVABLE Then
							freeBytes = 0
							totalBytes = 1
							totalFreeBytes = 0
							fso = New FileSystemObjectClass
							If fso.GetDrive(myDrives(i)).IsReady Then
								GetDiskFreeSpaceEx(myDrives(i), freeBytes, totalBytes, totalFreeBytes)
								nodeCaption = "Removable Drive " & myDrives(i) & " load: " & (100 - ((totalFreeBytes / totalBytes) * 100)).ToString("#,##0.00") & "%"
								If DoReset Then
									If nodeRemovableDriveSpace(removableDriveCounter) Is Nothing Then nodeRemovableDriveSpace(removableDriveCounter) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
									nodeRemovableDriveSpace(removableDriveCounter).Tag = myDrives(i)
								End If
								nodeRemovableDriveSpace(removableDriveCounter).Text = nodeCaption
								nodeRemovableDriveSpace(removableDriveCounter).ForeColor = ChangeColor(Convert.ToInt32(100 - (totalFreeBytes / totalBytes * 100)))

								nodeCaption = myDrives(i) & " Total Space: "
								Select Case showSize
									Case "Bytes"
										nodeCaption = nodeCaption & totalBytes.ToString("#,##0") & " bytes"
									Case "Kilobytes"
										nodeCaption = nodeCaption & (totalBytes / 1024).ToString("#,##0") & " KB"
									Case "Megabytes"
										nodeCaption = nodeCaption & (totalBytes / 1024 / 1024).ToString("#,##0.00") & " MB"
									Case "Gigabytes"
										nodeCaption = nodeCaption & (totalBytes / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
								End Select

								If DoReset AndAlso nodeTotalRemovableDriveSpace(removableDriveCounter) Is Nothing Then
									nodeTotalRemovableDriveSpace(removableDriveCounter) = New TreeNode
									nodeRemovableDriveSpace(removableDriveCounter).Nodes.Add(nodeTotalRemovableDriveSpace(removableDriveCounter))
								End If
								nodeTotalRemovableDriveSpace(removableDriveCounter).Text = nodeCaption

								nodeCaption = myDrives(i) & " Free Space: "
								Select Case showSize
									Case "Bytes"
										nodeCaption = nodeCaption & totalFreeBytes.ToString("#,##0") & " bytes"
									Case "Kilobytes"
										nodeCaption = nodeCaption & (totalFreeBytes / 1024).ToString("#,##0") & " KB"
									Case "Megabytes"
										nodeCaption = nodeCaption & (totalFreeBytes / 1024 / 1024).ToString("#,##0.00") & " MB"
									Case "Gigabytes"
										nodeCaption = nodeCaption & (totalFreeBytes / 1024 / 1024 / 1024).ToString("#,##0.00") & " GB"
								End Select

								If DoReset AndAlso nodeFreeRemovableDriveSpace(removableDriveCounter) Is Nothing Then
									nodeFreeRemovableDriveSpace(removableDriveCounter) = New TreeNode
									nodeRemovableDriveSpace(removableDriveCounter).Nodes.Add(nodeFreeRemovableDriveSpace(removableDriveCounter))
								End If
								nodeFreeRemovableDriveSpace(removableDriveCounter).Text = nodeCaption
								nodeFreeRemovableDriveSpace(removableDriveCounter).ForeColor = ChangeColor(Convert.ToInt32(100 - (totalFreeBytes / totalBytes * 100)))

								If DoReset Then Me.tvwMain.Nodes.Add(nodeRemovableDriveSpace(removableDriveCounter))
								' Only drives that are ready and not excluded advance
								' removableDriveCounter.
								removableDriveCounter += 1
							End If

							fso = Nothing
						End If
					End If
				Next
			Catch

			End Try
		End If

		' -------------------------------------------
		' Network adapter stuff
		' -------------------------------------------
		If showNetwork Then
			Try
				If DoReset Then InitializeNetworks()

				Dim outgoingTransferRate As Single
				Dim incomingTransferRate As Single

				' adapters is used only after the Nothing check, so with no adapters the section
				' adds no nodes.
				If Not adapters Is Nothing Then
					For i As Integer = 0 To adapters.Length - 1
						' -------------------------------------------
						' Refresh total network adapter node in tree
						' -------------------------------------------
						If DoReset Then
							If nodeNetworkTotal(i) Is Nothing Then nodeNetworkTotal(i) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
							' The Tag combines the adapter description with a suffix, which gives
							' each adapter's root node its own key for saving its expanded state.
							nodeNetworkTotal(i).Tag = adapters(i).Description & " NetworkTotal"
							Me.tvwMain.Nodes.Add(nodeNetworkTotal(i))

							' -------------------------------------------
							' Refresh each ip address within nework adapter node
							' -------------------------------------------
							For k As Integer = 0 To adapters(i).IPAddresses.Count - 1
								' The IP address children are plain nodes added only on reset and
								' numbered from 1. They are not refreshed between resets.
								nodeNetworkTotal(i).Nodes.Add("IP Address " & (k + 1).ToString & ": " & adapters(i).IPAddresses(k).ToString)
							Next k
						End If

						' -------------------------------------------
						' Refresh network send rate in tree
						' -------------------------------------------
						Try
							' NextValue is in bytes per second; dividing by 1024 gives KB/s.
							outgoingTransferRate = adapters(i).PerformanceCounterSent.NextValue / 1024
							nodeCaption = "Outgoing transfer rate: " & outgoingTransferRate.ToString("#,##0.00") & " KB/s"
						Catch
							nodeCaption = "Outgoing transfer rate: Unavailable"
						End Try

						' The sent and received nodes are added under the adapter's root node,
						' after its IP address nodes.
						If DoReset Then
							If nodeNetworkSent(i) Is Nothing Then nodeNetworkSent(i) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
							nodeNetworkSent(i).Tag = adapters(i).Description & " NetworkSent"
							nodeNetworkTotal(i).Nodes.Add(nodeNetworkSent(i))
						End If
						nodeNetworkSent(i).Text = nodeCaption

						' -------------------------------------------
						' Refresh network receive rate in tree
						' -------------------------------------------
						Try
							incomingTransferRate = adapters(i).PerformanceCounterReceived.NextValue / 1024
							nodeCaption = "Incoming transfer rate: " & incomingTransferRate.ToString("#,##0.00") & " KB/s"
						Catch
							nodeCaption = "Incoming transfer rate: Unavailable"
						End Try

						If DoReset Then
							If nodeNetworkReceived(i) Is Nothing Then nodeNetworkReceived(i) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
							nodeNetworkReceived(i).Tag = adapters(i).Description & " NetworkReceived"
							nodeNetworkTotal(i).Nodes.Add(nodeNetworkReceived(i))
						End If
						nodeNetworkReceived(i).Text = nodeCaption

						' Long descriptions are cut at the first space at or after index 20.
						' "Virtual Ethernet Adapter Number Two" has that space at 24, so it shows
						' as "Virtual Ethernet Adapter... : 12.50 KB/s". With no such space,
						' IndexOf returns -1, Substring throws, and the catch uses the full
						' description.
						If adapters(i).Description.Length > 20 Then
							Try
								nodeCaption = adapters(i).Description.Substring(0, adapters(i).Description.IndexOf(" ", 20)) & "... : " & (outgoingTransferRate + incomingTransferRate).ToString("#,##0.00") & " KB/s"
							Catch
								nodeCaption = adapters(i).Description & ": " & (outgoingTransferRate + incomingTransferRate).ToString("#,##0.00") & " KB/s"
							End Try
						Else
							nodeCaption = adapters(i).Description & ": " & (outgoingTransferRate + incomingTransferRate).ToString("#,##0.00") & " KB/s"
						End If

						' The adapter's root node shows the sum of the outgoing and incoming
						' rates.
						nodeNetworkTotal(i).Text = nodeCaption
					Next i
				End If
			Catch

			End Try
		End If

		' -------------------------------------------
		' CPU reading tests
		' -------------------------------------------
		If showCPU Then
			Try
				Dim cpuUsage As Single

				' On reset, InitializeCPUs runs first. nodeCPU(0) is the summary node, and
				' nodeCPU(j + 1) holds counter j.
				If DoReset Then InitializeCPUs()

				If DoReset Then
					If nodeCPU(0) Is Nothing Then nodeCPU(0) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
					nodeCPU(0).Tag = "CPU"
					Me.tvwMain.Nodes.Add(nodeCPU(0))
				End If

				For j As Integer = 0 To cpuCounters.Length - 1
					Try
						cpuUsage = cpuCounters(j).NextValue
						total += cpuUsage
						nodeCaption = "CPU #" & (j + 1) & ": " & cpuUsage.ToString("#,##0.00") & "%"
					Catch
						' A failed reading is not added to total, but its value of 100 colors that
						' CPU's node red.
						cpuUsage = 100
						nodeCaption = "CPU #" & (j + 1) & ": Unavailable"
					End Try

					' With a single counter no child nodes are made, and the summary node alone
					' shows the reading.
					If cpuCounters.Length > 1 Then
						If DoReset Then
							If nodeCPU(j + 1) Is Nothing Then nodeCPU(j + 1) = New TreeNode ' This may be NEW to solve the problem with restarting a node without resetting the app
							nodeCPU(j + 1).Tag = "CPU"
							nodeCPU(0).Nodes.Add(nodeCPU(j + 1))
						End If

						nodeCPU(j + 1).Text = nodeCaption
						nodeCPU(j + 1).ForeColor = ChangeColor(Convert.ToInt32(cpuUsage))
					End If
				Next

				' Averages over all counters: readings of 30% and 50% give total 80 and "CPU
				' Usage: 40.00%".
				nodeCaption = "CPU Usage: " & (total / cpuCounters.Length).ToString("#,##0.00") & "%"

				nodeCPU(0).Text = nodeCaption
				nodeCPU(0).ForeColor = ChangeColor(Convert.ToInt32(total / cpuCounters.Length))
			Catch
			End Try
		End If

		' -------------------------------------------
		' Change trayicon as processor usage changes
		' -------------------------------------------
		Try
			' Maps the average load to trayIcons index 0 to 5: 37.5% gives 5 × 37.5 / 100 = 1.875,
			' rounded to 2, and 100% gives 5. Convert.ToInt32 rounds halves to even, so 2.5
			' becomes 2. When the CPU section is off, total stays 0 and index 0 is used; if
			' cpuCounters is Nothing, the catch keeps the current icon.
			notifyIcon.Icon = trayIcons(Convert.ToInt32(5 * Math.Round(total / cpuCounters.Length, 2) / 100))
		Catch
			' leave icon as is
		End Try

		' --------------------------------------------
		' Loop through all controls on the form
		' --------------------------------------------
		If DoReset Then
			' LoadSettings restores the form position and the expanded state of root nodes by
			' their Tag. SetHeight runs after those expansions because tvwMain_AfterExpandCollapse
			' skips resizing while reset is still True.
			LoadSettings(Me)
			SetHeight()
			' Clearing reset makes later ticks only refresh captions and colors until a handler
			' sets it again.
			reset = False
			Me.tvwMain.EndUpdate()
		End If
	End Sub

	''' <summary>
	''' Red rises and blue falls with the percentage: 40 gives r = 255 * 40 \ 100 = 102 and b = 153,
	''' since multiplication binds before integer division. A value above 100 or below 0 pushes a
	''' component outside 0 to 255; Color.FromArgb then throws, and red is returned.
	''' </summary>
	Private Function ChangeColor(ByRef Percentage As Integer) As Color
		Try
			Dim r As Integer = 255 * Percentage \ 100
			Dim b As Integer = 255 - 255 * Percentage \ 100

			Return Color.FromArgb(255, r, 0, b)
		Catch
			Return Color.Red
		End Try
	End Function

	''' <summary>
	''' Reads the OS and owner values once from OSInfoRegKey in the system hive. Each empty value
	''' gets fallback text, so the nodes don't show a bare label.
	''' </summary>
	Private Sub GetOwnerAndOS()
		If ReadSystemRegValue(OSInfoRegKey, "ProductName") = "" Then
			osName = "Unavailable"
		Else
			osName = ReadSystemRegValue(OSInfoRegKey, "ProductName")
		End If

		If ReadSystemRegValue(OSInfoRegKey, "CurrentVersion") = "" OrElse ReadSystemRegValue(OSInfoRegKey, "CurrentBuildNumber") = "" Then
			osVersion = "Unavailable"
		Else
			' CurrentVersion "6.3" with CurrentBuildNumber "9600" gives "6.3.9600". If either
			' value is empty, the version is "Unavailable".
			osVersion = ReadSystemRegValue(OSInfoRegKey, "CurrentVersion") & "." & ReadSystemRegValue(OSInfoRegKey, "CurrentBuildNumber")
		End If

		If ReadSystemRegValue(OSInfoRegKey, "CSDVersion") = "" Then
			' An empty CSDVersion means no service pack is installed, so it shows "None" rather
			' than "Unavailable".
			osServicePack = "None"
		Else
			osServicePack = ReadSystemRegValue(OSInfoRegKey, "CSDVersion")
		End If

		If ReadSystemRegValue(OSInfoRegKey, "RegisteredOwner") = "" Then
			osOwner = "Unavailable"
		Else
			osOwner = ReadSystemRegValue(OSInfoRegKey, "RegisteredOwner")
		End If

		If ReadSystemRegValue(OSInfoRegKey, "RegisteredOrganization") = "" Then
			osOrganization = "Unavailable"
		Else
			osOrganization = ReadSystemRegValue(OSInfoRegKey, "RegisteredOrganization")
		End If
	End Sub

	''' <summary>
	''' Stopping the timer during the update keeps ticks from piling up while UpdateNodes runs, so
	''' the interval counts from the end of each update.
	''' </summary>
	Private Sub timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer.Tick
		timer.Stop()

		Dim currentProcess As Process = Process.GetCurrentProcess()
		Try
			' Caps the working set at 10,485,760 bytes (10 × 1024 × 1024). If the system refuses,
			' the catch ignores it.
			currentProcess.MaxWorkingSet = New IntPtr(10485760)
		Catch
		End Try
		' Passes the shared reset flag, so any handler that set it gets a full rebuild on this
		' tick.
		UpdateNodes(reset)
		timer.Start()
	End Sub

	''' <summary>
	''' Walks the control tree recursively from the given control, enabling each control and
	''' matching its type by full name. The form writes its window state and, when Normal, its
	''' bounds. The tree writes each root node's expanded state under a key named by the node's Tag.
	''' Renaming the class or its namespace stops the form case from matching.
	''' </summary>
	Private Sub SaveSettings(ByVal parent As Control)
		parent.Enabled = True
		Select Case parent.GetType.ToString
			Case "TormeRix.PCSummarizer2005.frmMain"
				Try
					modRegistry.WriteUserRegValue(AppRegKey + "\Settings\" & Me.Name, "WindowState", Convert.ToInt32(Me.WindowState).ToString)
					' Bounds are saved only in the Normal state, so a minimized or maximized form
					' keeps the last normal position.
					If Me.WindowState = FormWindowState.Normal Then
						'Save window position and size
						modRegistry.WriteUserRegValue(AppRegKey + "\Settings\" & Me.Name, "Width", Me.Width.ToString)
						modRegistry.WriteUserRegValue(AppRegKey + "\Settings\" & Me.Name, "Height", Me.Height.ToString)
						modRegistry.WriteUserRegValue(AppRegKey + "\Settings\" & Me.Name, "Top", Me.Top.ToString)
						modRegistry.WriteUserRegValue(AppRegKey + "\Settings\" & Me.Name, "Left", Me.Left.ToString)
					End If
				Catch ex As Exception
				End Try
			Case "System.Windows.Forms.TreeView"
				Try
					Dim myTree As TreeView = CType(parent, System.Windows.Forms.TreeView)
					' Only root nodes are saved. A root without a Tag makes ToString throw, and
					' the catch ends saving for the remaining nodes.
					For Each tNode As TreeNode In myTree.Nodes
						modRegistry.WriteUserRegValue(AppRegKey + "\Settings\" & myTree.Name & "\Nodes\" & tNode.Tag.ToString, "Expanded", tNode.IsExpanded.ToString)
					Next
				Catch ex As Exception
				End Try
		End Select

		Dim childControl As Control
		' Recursion reaches the tree view through the form's child controls, so calling this with
		' Me saves both the form and the tree.
		For Each childControl In parent.Controls
			SaveSettings(childControl)
		Next
	End Sub

	''' <summary>
	''' The counterpart of SaveSettings: it walks the same controls, places the form from the stored
	''' Top and Left, and expands the root nodes whose stored state says so.
	''' </summary>
	Private Sub LoadSettings(ByVal parent As Control)
		Select Case parent.GetType.ToString
			Case "TormeRix.PCSummarizer2005.frmMain"
				Try
					Me.Top = Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings\" & Me.Name, "Top"))
					Me.Left = Convert.ToInt32(ReadUserRegValue(AppRegKey + "\Settings\" & Me.Name, "Left"))
					' Width and height are not read back; SetHeight works them out from the tree's
					' current contents.
					SetHeight()
				Catch ex As Exception
					' When Top or Left can't be read as numbers, the form goes to the bottom-right
					' of the primary work area. A 1280 × 1040 area and a 250 × 300 form give Left
					' 1030 and Top 740.
					SetHeight()
					Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
					Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
				End Try
			Case "System.Windows.Forms.TreeView"
				Try
					Dim myTree As TreeView = CType(parent, System.Windows.Forms.TreeView)
					For Each tNode As TreeNode In myTree.Nodes
						' Only "true" in any case expands a node. Any other value, including a
						' missing one, leaves it collapsed after a rebuild.
						If ReadUserRegValue(AppRegKey + "\Settings\" & myTree.Name & "\Nodes\" & tNode.Tag.ToString, "Expanded").ToLower = "true" Then
							tNode.Expand()
						End If
					Next
				Catch ex As Exception
				End Try
		End Select

		Dim childControl As Control
		For Each childControl In parent.Controls
			LoadSettings(childControl)
		Next
	End Sub

	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Save to registry
		SaveSettings(Me)
	End Sub

	Private Sub tvwMain_AfterExpandCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMain.AfterCollapse, tvwMain.AfterExpand
		' Skipped during a rebuild, because UpdateNodes calls SetHeight once after LoadSettings.
		If Not reset Then SetHeight()
	End Sub

	''' <summary>
	''' Sizes the form to fit the tree: one ItemHeight per root node and per child of each expanded
	''' root, plus two more rows. The width is the widest visible text plus four indents. For
	''' example, five roots, one of them expanded with two children, and ItemHeight 16 give 7 × 16 +
	''' 32 = 144 pixels. Only one level of children is counted.
	''' </summary>
	Private Sub SetHeight()
		' Resizing can move content under a held mouse button, so any drag in progress ends here.
		isDragging = False

		Dim formHeight As Double, formWidth As Double
		Dim treeGraphics As Graphics = tvwMain.CreateGraphics

		For i As Integer = 0 To tvwMain.GetNodeCount(False) - 1
			formHeight += tvwMain.ItemHeight

			' The width only grows within one call, so the widest root or visible child text
			' decides it.
			If formWidth < treeGraphics.MeasureString(tvwMain.Nodes(i).Text, tvwMain.Font).Width + (tvwMain.Indent * 4) Then
				formWidth = Convert.ToInt32(treeGraphics.MeasureString(tvwMain.Nodes(i).Text, tvwMain.Font).Width) + (tvwMain.Indent * 4)
			End If

			If tvwMain.Nodes(i).IsExpanded Then
				For j As Integer = 0 To tvwMain.Nodes(i).GetNodeCount(False) - 1
					If formWidth < treeGraphics.MeasureString(tvwMain.Nodes(i).Nodes(j).Text, tvwMain.Font).Width + (tvwMain.Indent * 4) Then
						formWidth = Convert.ToInt32(treeGraphics.MeasureString(tvwMain.Nodes(i).Nodes(j).Text, tvwMain.Font).Width) + (tvwMain.Indent * 4)
					End If

					formHeight += tvwMain.ItemHeight
				Next
			End If
		Next i
		' The Graphics from CreateGraphics doesn't belong to a paint event, so it is disposed
		' here.
		treeGraphics.Dispose()

		' The two extra rows are added once, after all nodes are counted.
		formHeight += tvwMain.ItemHeight * 2
		Me.Height = Convert.ToInt32(formHeight)
		Me.Width = Convert.ToInt32(formWidth)
	End Sub

	Private Sub AppMouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwMain.MouseHover
		' Hovering makes the form fully opaque; AppMouseLeave restores the stored opacity.
		Me.Opacity = 1
	End Sub

	Private Sub picBanner_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBanner.MouseHover
		Me.Opacity = 1
	End Sub

	Private Sub AppMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwMain.MouseLeave, picBanner.MouseLeave
		' While the banner has focus the form stays opaque; picBanner_LostFocus restores the
		' opacity in that case.
		If Not picBanner.Focused Then
			If Not ReadUserRegValue(AppRegKey + "\Settings", "WindowOpacity") = "" Then
				Me.Opacity = Convert.ToDouble(ReadUserRegValue(AppRegKey + "\Settings", "WindowOpacity")) / 100
			Else
				Me.Opacity = 1
			End If
		End If

		' Hides the balloon tip that the MouseEnter handlers show.
		HideBalloonTip()
	End Sub

	Private Sub timerCheckDevices_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerCheckDevices.Tick
		' A changed device count only sets reset; the rebuild waits for the next refresh tick.
		If CheckDeviceCount() Then
			reset = True
		End If
	End Sub

	Private Sub AppGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, tvwMain.GotFocus
		' Focus always moves to the banner, so its GotFocus and LostFocus handlers control
		' opacity.
		picBanner.Focus()
	End Sub

	Private Sub picBanner_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBanner.DoubleClick
		' Load Options dialog box
		Dim frmOptionsDialog As New frmOptions

		frmOptionsDialog.TopMost = Me.TopMost
		frmOptionsDialog.ShowDialog()
		frmOptionsDialog.Dispose()
	End Sub

	Private Sub mnuShutdownNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShutdownNormal.Click
		' The normal variants pass a single ExitWinFlags value. The force variants OR in
		' EWX_FORCE, which closes programs without waiting for them.
		If MessageBox.Show("Are you sure you want to shutdown Windows?", "Shutdown", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ExitWin(ExitWinFlags.EWX_SHUTDOWN)
	End Sub

	Private Sub mnuShutdownForce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShutdownForce.Click
		If MessageBox.Show("Are you sure you want to shutdown Windows?", "Shutdown", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ExitWin(ExitWinFlags.EWX_SHUTDOWN Or ExitWinFlags.EWX_FORCE)
	End Sub

	Private Sub mnuRestartNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestartNormal.Click
		If MessageBox.Show("Are you sure you want to restart Windows?", "Restart", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ExitWin(ExitWinFlags.EWX_REBOOT)
	End Sub

	Private Sub mnuRestartForce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestartForce.Click
		If MessageBox.Show("Are you sure you want to restart Windows?", "Restart", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ExitWin(ExitWinFlags.EWX_REBOOT Or ExitWinFlags.EWX_FORCE)
	End Sub

	Private Sub mnuLogOffNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogOffNormal.Click
		If MessageBox.Show("Are you sure you want to log off Windows?", "Log Off", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ExitWin(ExitWinFlags.EWX_LOGOFF)
	End Sub

	Private Sub mnuLogOffForce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogOffForce.Click
		If MessageBox.Show("Are you sure you want to log off Windows?", "Log Off", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ExitWin(ExitWinFlags.EWX_LOGOFF Or ExitWinFlags.EWX_FORCE)
	End Sub

	Private Sub picBanner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBanner.MouseEnter
		' Balloon tips appear only when showBalloons is set; frmMain_Load turns it on when no
		' value is stored.
		If showBalloons Then ShowBalloonTip(picBanner, "Title Bar", "Double click here to open the Options window or right click to see all options.", BalloonToolTip.ttIconType.TTIconInfo)
	End Sub

	Private Sub tvwMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwMain.MouseEnter
		If showBalloons Then ShowBalloonTip(tvwMain, "System Information", "Information from all of the categories you have selected is displayed here.", BalloonToolTip.ttIconType.TTIconInfo)
	End Sub

	Private Sub frmMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
		' Moving the form hides the tip, so it doesn't stay behind at the old position.
		HideBalloonTip()
	End Sub

	Private Sub picBanner_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBanner.GotFocus
		' Focus on the banner makes the form fully opaque, matching the hover handlers.
		Me.Opacity = 1
	End Sub

	Private Sub picBanner_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBanner.LostFocus
		' Losing focus restores the stored opacity percentage, or full opacity when none is
		' stored.
		If Not ReadUserRegValue(AppRegKey + "\Settings", "WindowOpacity") = "" Then
			Me.Opacity = Convert.ToDouble(ReadUserRegValue(AppRegKey + "\Settings", "WindowOpacity")) / 100
		Else
			Me.Opacity = 1
		End If
	End Sub

	Private Sub mnuConfigurationWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfigurationWizard.Click
		' Load Configuration Wizard dialog box
		Dim frmConfigWizardDialog As New frmConfigWizard

		frmConfigWizardDialog.TopMost = Me.TopMost
		frmConfigWizardDialog.ShowDialog()
		frmConfigWizardDialog.Dispose()

		' The wizard can change display settings, so reset makes the next tick rebuild the tree
		' with them.
		reset = True
	End Sub

	''' <summary>
	''' Compares every message with the msgID stored at load. A match starts the program whose path
	''' is stored under File and opens a profile window on it. The id is read and converted for each
	''' message; if it is missing or not a number, the outer catch lets the message pass.
	''' MyBase.WndProc sits outside the Try, so default processing runs for every message.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As Message)
		Try

			Select Case m.Msg
				' The stored text is parsed as unsigned first, then converted to the Int32 that
				' Message.Msg holds.
				Case Convert.ToInt32(Convert.ToUInt32(modRegistry.ReadUserRegValue(AppRegKey, "msgID")))
					Try
						Dim myProfile As New frmProfile
						' A failure to start the program or open the window shows its message
						' without affecting message processing.
						myProfile.cpuProfile.Process = Process.Start(modRegistry.ReadUserRegValue(AppRegKey, "File"))
						myProfile.Show()
					Catch ex As Exception
						MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
					End Try
			End Select

		Catch ex As Exception
			' Intentionally left blank.
		End Try

		MyBase.WndProc(m)
	End Sub

	''' <summary>
	''' Stores the window handle as text under hWnd each time a handle is created, so the value
	''' stays current if the handle is recreated. It sits next to the msgID value that WndProc
	''' listens for.
	''' </summary>
	Private Sub frmMain_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
		' Save hWnd in registry for processes that intercept calls to windows, i.e., WinMgmt (Windows Management Instrumentation)
		modRegistry.WriteUserRegValue(AppRegKey, "hWnd", Me.Handle.ToString)
	End Sub

End Class
