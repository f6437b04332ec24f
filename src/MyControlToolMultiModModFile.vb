''' <summary>
''' A WinForms user control that shows one mod file's icon, display name, file name, version and
''' size. Setting ModType rearranges its single action button, drag handle, layout offset and
''' background colour. A button click raises the event that matches the current ModType and passes
''' the control itself. In RemoveFromMulti mode, dragging the handle over a sibling in the same
''' FlowLayoutPanel moves the dragged control to that sibling's position. Clone builds a new control
''' with a copy of the icon.
''' </summary>
Public Class MyControlToolMultiModModFile
	Public Filename As String = ""
	Public ModDisplayName As String = ""
	Public Version As String = ""

	Public Event AddToMultiClicked(ByRef TempControl As MyControlToolMultiModModFile)
	Public Event RemoveFromMultiClicked(ByRef TempControl As MyControlToolMultiModModFile)
	Public Event SelectClicked(ByRef TempControl As MyControlToolMultiModModFile)

	Enum EModType
		AddToMulti		 'Shows up in left main window
		RemoveFromMulti	' Shows up in bottom window but is draggable to top window
		AlreadyInMulti '	Shows up in left main window but greyed out
		ModSelect '		Shows up in right side with - more info pic, change version, etc.
		Other '			All other modules
	End Enum
	''' <summary>
	''' The constructor never assigns ModType, so ModTypeChanged runs only once ModType is first
	''' set.
	''' </summary>
	Private _ModType As EModType = EModType.AddToMulti
	Public Property ModType() As EModType
		Get
			Return _ModType
		End Get
		Set(ByVal Value As EModType)
			_ModType = Value
			ModTypeChanged()
		End Set
	End Property

	''' <summary>
	''' ModType and event handlers are not carried over, and the file size is read from disk again
	''' through the constructor.
	''' </summary>
	Public Function Clone() As MyControlToolMultiModModFile
		Dim TempPicModIcon As Image = Nothing
		If PicModIcon.Image IsNot Nothing Then
			TempPicModIcon = CType(PicModIcon.Image.Clone(), Image)
		End If
		Return New MyControlToolMultiModModFile(TempPicModIcon, LDisplayName.Text, Filename, LVersion.Text)
	End Function

	Private Sub ModTypeChanged()
		' This runs first because the Other case hides the button, so leaving Other shows it
		' again.
		BAddRemoveMod.Visible = True
		Select Case ModType
			Case EModType.AddToMulti
				BAddRemoveMod.Text = "Add to Multi"
				BAddRemoveMod.Enabled = True
				PanelDrag.Visible = False
				PanelData.Location = New Point(0, 0)
				Me.BackColor = Color.FromArgb(255, 225, 225, 225) ' Light Gray
			Case EModType.AlreadyInMulti
				BAddRemoveMod.Text = "Add to Multi"
				BAddRemoveMod.Enabled = False
				PanelDrag.Visible = False
				PanelData.Location = New Point(0, 0)
				Me.BackColor = Color.FromArgb(255, 150, 150, 150) 'Greyed Out
			Case EModType.RemoveFromMulti
				BAddRemoveMod.Text = "Remove"
				BAddRemoveMod.Enabled = True
				PanelData.Location = New Point(0, 24)
				PanelDrag.Visible = True
				Me.AllowDrop = True
				Me.BackColor = Color.FromArgb(255, 225, 225, 225) ' Light Gray
			Case EModType.ModSelect
				BAddRemoveMod.Text = "Select"
				BAddRemoveMod.Enabled = True
				PanelDrag.Visible = False
				PanelData.Location = New Point(0, 0)
				Me.BackColor = Color.FromArgb(255, 225, 225, 225) ' Light Gray
			Case EModType.Other
				BAddRemoveMod.Visible = False
				PanelDrag.Visible = False
				PanelData.Location = New Point(0, 0)
				Me.BackColor = Color.FromArgb(255, 225, 225, 225) ' Light Gray
		End Select

	End Sub

	Public Sub New(TempModIcon As Image, TempDisplayName As String, TempFilename As String, TempVersion As String)
		InitializeComponent()
		LDisplayName.Text = TempDisplayName
		ModDisplayName = TempDisplayName
		PicModIcon.Image = TempModIcon
		Filename = TempFilename
		' Keeps only the part after the last separator. With none, LastIndexOf gives -1,
		' so the whole name shows.
		LFilename.Text = MyLibs.Files.GetFileNoPath(TempFilename)
		LVersion.Text = TempVersion
		Version = TempVersion
		' The format inserts thousands separators, and its final 0 makes an empty file show "0
		' bytes". For example, 1234567 becomes "1,234,567 bytes".
		LFileSize.Text = MyLibs.Files.GetFileSize(TempFilename).ToString("###,###,###,###,##0") + " bytes"
	End Sub

	Private Sub BAddRemoveMod_Click(sender As Object, e As EventArgs) Handles BAddRemoveMod.Click
		' AlreadyInMulti and Other raise nothing; their button is disabled or hidden.
		Select Case ModType
			Case EModType.AddToMulti
				RaiseEvent AddToMultiClicked(Me)
			Case EModType.RemoveFromMulti
				RaiseEvent RemoveFromMultiClicked(Me)
			Case EModType.ModSelect
				RaiseEvent SelectClicked(Me)
		End Select
	End Sub
	Private Sub PanelDrag_MouseDown(sender As Object, e As MouseEventArgs) Handles PanelDrag.MouseDown
		If Me.AllowDrop = True Then
			' Only the RemoveFromMulti case sets AllowDrop, which gates dragging here.
			DoDragDrop(Me, DragDropEffects.All)
		End If
	End Sub

	Private Sub MyControlToolMultiModModFile_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver
		' Only drags that carry this control type are handled. The cast below requires that the
		' parent is a FlowLayoutPanel.
		If (e.Data.GetData(GetType(MyControlToolMultiModModFile)) Is Nothing = False) Then
			Dim MyFP As Windows.Forms.FlowLayoutPanel = CType(TryCast(sender, MyControlToolMultiModModFile).Parent, Windows.Forms.FlowLayoutPanel)
			Dim myIndex As Integer = MyFP.Controls.GetChildIndex(TryCast(sender, MyControlToolMultiModModFile))
			Dim DraggedControl As MyControlToolMultiModModFile = CType(e.Data.GetData(GetType(MyControlToolMultiModModFile)), MyControlToolMultiModModFile)
			' The dragged control takes the target's index and the others shift. For example,
			' dragging from index 4 over index 1 puts it at index 1.
			MyFP.Controls.SetChildIndex(DraggedControl, myIndex)
		End If
	End Sub

End Class
