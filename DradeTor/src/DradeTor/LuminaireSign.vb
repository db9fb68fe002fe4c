' Shows one luminaire as a status image and name label on a floor-plan screen, blinks the image
' while the luminaire is not OK, lets users above SimpleUser drag it at runtime, and keeps its
' size and place proportional when the parent resizes. Luminaire PropertyChanged events flow
' through thepropChanged to UpdateState, whose State setter calls SetImage, which either shows the
' OK image or starts the blink timer whose ticks alternate the image. SetImage and the tick
' handler share the one-slot semaphore around image changes. The four ratio fields are recorded on
' Load and on every drag step and consumed on parent SizeChanged. Mouse events from the child
' controls are re-raised on the control itself so one set of handlers does selection and dragging.
Option Compare Text

Imports System.ComponentModel
Imports DradeTor.GenDef
Imports App

Namespace DradeTor
<ToolboxBitmap(GetType(LuminaireSign), "MovableLabel.bmp") _
, Description("A .NET LuminaireSign control, movable at runtime.")> _
Partial Public Class LuminaireSign

	''
	'' The following members handle moving a control at runtime without a RuntimeMover object.
	''

#Region "Control mover (without RuntimeMover)"

	'
	' These variables are used for drag and drop of the control.
	'
	Private Const EVENT_STAYWITHINPARENTBOUNDSCHANGED As String = "StayWithinParentBoundsEvent"
	''' <summary>
	''' Point inside this control where the left button went down, in this control's coordinates;
	''' subtracted from the cursor's parent-relative position so the grabbed point stays under the
	''' cursor while dragging.
	''' </summary>
	Private m_CursorOffset As Point
	''' <summary>
	''' Only set by a left press from a user above SimpleUser while signs are not locked; any mouse
	''' up clears it.
	''' </summary>
	Private m_Moving As Boolean  ' This gets set when a mouse event is fired.
	Private m_CurrentCursor As Cursor
	Private m_StayWithinParent As Boolean = True
	Public m_Locked As Boolean
	''' <summary>
	''' Parent whose Resize and SizeChanged events are currently hooked, kept so they can be
	''' unhooked when the control moves to another parent.
	''' </summary>
	Private m_HookedParent As Control

	Public Luminaire As WLessLuminaire

	''' <summary>
	''' Parent dimension divided by this control's size or location, e.g. parent width 800 and
	''' control width 100 give 8, so a parent of 1200 later yields width 150. Zero means not yet
	''' recorded, and Parent_SizeChanged then does nothing.
	''' </summary>
	Dim width_aspectRatio As Double
	Dim height_aspectRatio As Double
	Dim loc_X_aspectRatio As Double
	Dim loc_Y_aspectRatio As Double

	Private _state As LuminaireSignState

	''' <summary>
	''' One slot, so only one of SetImage and the blink tick handler changes the image at a time; it
	''' is not reentrant, so neither may call the other while holding it.
	''' </summary>
	Private sem_image_update As New System.Threading.Semaphore(1, 1)

	''' <summary>
	''' OK shows the OK image at once and stops blinking; any other value only enables the blink
	''' timer. Setting the same value again repeats SetImage.
	''' </summary>
	Public Property State As LuminaireSignState
		Get
			Return _state
		End Get
		Set(value As LuminaireSignState)
			_state = value
			If _state = LuminaireSignState.OK Then
				SetImage(True)
			Else
				SetImage(False)
			End If
		End Set
	End Property

	''' <summary>
	''' Which half of the blink cycle is showing; starting False means the first tick shows the
	''' black-and-white image.
	''' </summary>
	Dim imgIsBlackWhite As Boolean


	Private Delegate Sub ImageUpdateHandler(p As Boolean)
	''' <summary>
	''' Off the control's thread it re-enters itself through a synchronous Invoke. True stops the
	''' timer and shows the OK image; False leaves the current image in place until the first tick
	''' replaces it.
	''' </summary>
	Private Sub SetImage(p As Boolean)
		If Me.InvokeRequired Then
			Dim MyDelegate As New ImageUpdateHandler(AddressOf SetImage)
			Me.Invoke(MyDelegate, New Object() {p})
		Else
			sem_image_update.WaitOne()

			If p Then
				tmrBlinkIcon.Enabled = False
				Me.Image = LuminOkImage
			Else
				tmrBlinkIcon.Enabled = True
			End If
			sem_image_update.Release()

		End If
	End Sub


	Dim _isSelected As Boolean

	Public _ToolTip As New ToolTip

	Property IsSelected As Boolean
		Get
			Return _isSelected
		End Get
		Set(value As Boolean)
			_isSelected = value
			SetOutline()
		End Set
	End Property

	Public Property Image As Image
		Get
			Return picboxSign.Image
		End Get
		Set(value As Image)
			picboxSign.Image = value
		End Set
	End Property

	Public Sub New(ByRef signsluminaire As WLessLuminaire)


		' This call is required by the Windows Form Designer.
		InitializeComponent()

		Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

		Luminaire = signsluminaire

		' Set before the PropertyChanged handler is attached, so the sign starts as OK whatever
		' the luminaire's flags are, until the next Status or HighEvents change.
		Me.State = LuminaireSignState.OK

		lblSignName.Font = New Font("Consolas", 12)
		lblSignName.Text = Luminaire.Name

		Me.Anchor = AnchorStyles.Top Or AnchorStyles.Left

		AddHandler Luminaire.PropertyChanged, New PropertyChangedEventHandler(AddressOf thepropChanged)

	End Sub

	Public Sub thepropChanged(sender As Object, e As PropertyChangedEventArgs)

		' Option Compare Text makes these name comparisons case-insensitive.
		If e.PropertyName = "Status" OrElse e.PropertyName = "HighEvents" Then
			' Either change re-evaluates the whole state, so the Status flags keep their precedence.
			UpdateState()

		ElseIf e.PropertyName = "Name" Then
			lblSignName.Text = Luminaire.Name
		End If

	End Sub

	''' <summary>
	''' Precedence is mains failure, then any fault flag, then a running test, then high events
	''' reported as a fault, then OK. Or is not short-circuiting, so every flag is read.
	''' </summary>
	Sub UpdateState()
		Select Case Luminaire.Status.Mains_Fault
			Case True
				State = LuminaireSignState.Emergency
			Case Else
				Select Case Luminaire.Status.Battery_Capacity_Fault Or Luminaire.Status.BATTERY_FAULT Or Luminaire.Status.Charger_Fault Or Luminaire.Status.Lamp_Fault Or Luminaire.Status.SPI_Comm_Error Or Luminaire.Status.BATTERY_CUT_OFF_STATUS
					Case True
						State = LuminaireSignState.Fault
					Case Else
						Select Case Luminaire.Status.Battery_Test_Running Or Luminaire.Status.Lamp_Test_Running
							Case True
								State = LuminaireSignState.Test
							Case Else
								' And is not short-circuiting either, so the setting is read even
								' without high events; with no fault flag, no test running, high
								' events present and the setting on, the result is Fault.
								If Luminaire.HasHighEventsToStatusPercentage And EventTextMapper.MasterPanel1.Settings.ReportHighEventsPercentAsFault Then
									State = LuminaireSignState.Fault
								Else
									State = LuminaireSignState.OK
								End If
						End Select
				End Select
		End Select

	End Sub
	''' <summary>
	''' Runs for any value given to IsSelected, so even False selects this sign. It climbs
	''' SchemeScreen, TabPage and TabControl, clears the selection and background of signs on every
	''' tab's screen, then marks this one; outside a SchemeScreen it does nothing.
	''' </summary>
	Private Sub SetOutline()

		Dim myScheme = TryCast(Parent, SchemeScreen)
		If Not myScheme Is Nothing Then
			'deselect other signs
			Dim myTabPage = TryCast(myScheme.Parent, TabPage)
			If Not myTabPage Is Nothing Then
				Dim myTabControl = TryCast(myTabPage.Parent, TabControl)
				If Not myTabControl Is Nothing Then
					For Each tp As TabPage In myTabControl.TabPages

						Dim myscreen = tp.Controls.OfType(Of SchemeScreen).First
						If Not myscreen Is Nothing Then

							myscreen.SelectedLuminaireSign = Nothing
							For Each sign As LuminaireSign In myscreen.Controls.OfType(Of LuminaireSign)
								sign.BackgroundImage = Nothing
							Next
						End If
					Next

				End If
			End If

			Me.BackgroundImage = LocalizedImages.SelectedSignBG_pink_trans
			myScheme.SelectedLuminaireSign = Me
		End If

	End Sub

	''' <summary>
	''' Alternates between the colour for the current state and the black-and-white image. When
	''' State is OK no case matches, so the image stays but the flag still flips.
	''' </summary>
	Private Sub tmrBlinkIcon_Tick(sender As Object, e As EventArgs) Handles tmrBlinkIcon.Tick

		sem_image_update.WaitOne()

		If imgIsBlackWhite Then
			Select Case State
				Case LuminaireSignState.Fault
					Me.Image = EventTextMapper.luminSign_Red
				Case LuminaireSignState.Emergency
					Me.Image = EventTextMapper.luminSign_Yellow
				Case LuminaireSignState.Test
					Me.Image = EventTextMapper.luminSign_Blue
			End Select
			imgIsBlackWhite = False
		Else
			Me.Image = EventTextMapper.luminSign_BlackWhite
			imgIsBlackWhite = True
		End If

		sem_image_update.Release()

	End Sub

	<Bindable(True), _
	Category("Behavior"), _
	DefaultValue(True), _
	Description("Gets or sets whether the control will stay within its parent container's visible bounds."), _
	DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
	Public Property StayWithinParentBounds() As Boolean
		Get
			Return m_StayWithinParent
		End Get
		Set(ByVal value As Boolean)

			' Only a real change repositions the control, clamping it into the parent, and raises
			' the change event.
			If value <> m_StayWithinParent Then
				m_StayWithinParent = value

				' Change occured, so adjust our position.
				AdjustPosition()

				OnStayWithinParentBoundsChanged(EventArgs.Empty)
			End If

		End Set
	End Property

	''' <summary>
	''' Handlers live in the control's Events list under a string key, so no delegate field is kept.
	''' </summary>
	Public Custom Event StayWithinParentBoundsChanged As EventHandler
		AddHandler(ByVal value As EventHandler)
			Me.Events.AddHandler(EVENT_STAYWITHINPARENTBOUNDSCHANGED, value)
		End AddHandler
		RemoveHandler(ByVal value As EventHandler)
			Me.Events.RemoveHandler(EVENT_STAYWITHINPARENTBOUNDSCHANGED, value)
		End RemoveHandler
		RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
			CType(Me.Events(EVENT_STAYWITHINPARENTBOUNDSCHANGED), EventHandler).Invoke(sender, e)
		End RaiseEvent
	End Event

	Protected Overridable Sub OnStayWithinParentBoundsChanged(ByVal e As EventArgs)
		' TryCast plus the null check lets this run with no handlers attached.
		Dim handler As EventHandler = TryCast(Me.Events(EVENT_STAYWITHINPARENTBOUNDSCHANGED), EventHandler)

		If handler IsNot Nothing Then
			handler(Me, e)
		End If
	End Sub


	''' <summary>
	''' The luminaire handler is removed first, so it is gone even when Parent is Nothing and the
	''' next line throws the swallowed NullReferenceException.
	''' </summary>
	Private Sub me_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
		Try
			RemoveHandler Luminaire.PropertyChanged, AddressOf thepropChanged
			RemoveHandler Me.Parent.Resize, AddressOf Me_Parent_Resize

			RemoveHandler Me.Parent.SizeChanged, AddressOf Parent_SizeChanged
		Catch ex As NullReferenceException
			' No error message appears
		End Try
	End Sub

	Private Sub Me_MyLocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
		Dim stay As Boolean = Me.StayWithinParentBounds
	End Sub

	Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
		' The Delete menu opens on a right click, for users above SimpleUser only.
		Me.ContextMenuStrip = If(EventTextMapper.MasterPanel1.UserLevel <> MasterPanel.UserLevels.SimpleUser, ContextMenuStrip1, Nothing)
		If e.Button = Windows.Forms.MouseButtons.Left Then
			' Selection happens on any left press, even for SimpleUser; only dragging is
			' restricted.
			IsSelected = True

			If (EventTextMapper.MasterPanel1.UserLevel <> MasterPanel.UserLevels.SimpleUser) Then
				If EventTextMapper.MasterPanel1.Settings.Locked_LuminaireSigns Then
					MessageBox.Show(EventTextMapper.msgLumSignsPositionLocked)
					Exit Sub
				End If
				m_CursorOffset = e.Location
				m_CurrentCursor = Me.Cursor
				Me.Cursor = Windows.Forms.Cursors.SizeAll
				m_Moving = True
			End If
		End If

	End Sub

	Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove

		If m_Moving Then
			' Retrieve the ending mouse coordinate.
			Dim tempEndPoint As Point = Me.Parent.PointToClient(Cursor.Position)
			' E.g. grabbed at (10,5) and cursor at (200,120) in the parent gives location
			' (190,115).
			Dim newLocInsideParentCLNTaera As New Point(tempEndPoint.X - m_CursorOffset.X, tempEndPoint.Y - m_CursorOffset.Y)

			If Me.StayWithinParentBounds Then
				Me.AdjustPosition(newLocInsideParentCLNTaera)
			Else
				Me.Location = newLocInsideParentCLNTaera
			End If
			' Recorded after each step so a later parent resize keeps the dragged position. A
			' location of 0 gives an infinite ratio, which maps back to 0 on resize.
			loc_X_aspectRatio = Me.Parent.Width / Me.Location.X
			loc_Y_aspectRatio = Me.Parent.Height / Me.Location.Y
		End If
	End Sub

	Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp

		m_Moving = False
		Me.Cursor = m_CurrentCursor

	End Sub

	''
	'' End control mover
	''

	''
	'' The following members keep the control's size and position proportional to its parent.
	''

#Region "Control Resizer"

	''' <summary>
	''' On removal from a parent, Me.Parent is Nothing, AddHandler throws and the exception is
	''' swallowed, leaving nothing hooked.
	''' </summary>
	Private Sub Me_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ParentChanged
		' When this control is being set up as a child of the Form, hook the Parent Form's Resize event
		' so that we can adjust ourself based on changes to our parent.
		If m_HookedParent IsNot Nothing Then
			RemoveHandler m_HookedParent.Resize, AddressOf Me_Parent_Resize
			RemoveHandler m_HookedParent.SizeChanged, AddressOf Parent_SizeChanged
		End If
		m_HookedParent = Me.Parent
		Try
			AddHandler Me.Parent.Resize, AddressOf Me_Parent_Resize

			AddHandler Me.Parent.SizeChanged, AddressOf Parent_SizeChanged
		Catch ex As NullReferenceException
			' No error message appears
		End Try
	End Sub

	Private Sub Me_Parent_Resize(ByVal sender As Object, ByVal e As EventArgs)
		Dim stay As Boolean = Me.StayWithinParentBounds

	End Sub

	Public Sub Parent_SizeChanged(sender As Object, e As EventArgs)

		' Skips until Load has recorded non-zero ratios.
		If width_aspectRatio = 0 OrElse height_aspectRatio = 0 OrElse loc_X_aspectRatio = 0 OrElse loc_Y_aspectRatio = 0 Then Exit Sub
		Me.Size = New Size(Me.Parent.Width / width_aspectRatio, Me.Parent.Height / height_aspectRatio)
		' E.g. parent width 800 with ratio 4 gives X 200; widening to 1000 gives X 250. Results
		' are rounded to whole pixels.
		Me.Location = New Point(Me.Parent.Width / loc_X_aspectRatio, Me.Parent.Height / loc_Y_aspectRatio)

	End Sub

	' Force new location to fit inside visible client rectangle of parent (if required).
	Private Sub AdjustPosition()

		If Me.IsHandleCreated Then
			Me.AdjustPosition(Me.Location)
		End If
	End Sub

	''' <summary>
	''' Right and bottom are clamped before left and top, so a control larger than the parent keeps
	''' its top-left corner visible. With client width 300 and control width 100, X 250 becomes 200
	''' and X -20 becomes 0. Any exception, such as a missing parent, is swallowed.
	''' </summary>
	Private Sub AdjustPosition(ByVal p As Point)

		Try
			If Me.IsHandleCreated Then

				Dim newX As Integer = p.X
				Dim newY As Integer = p.Y
				Dim bounds As Rectangle = Me.Parent.ClientRectangle

				If newX > bounds.Right - Me.Width Then
					newX = bounds.Right - Me.Width
				End If
				If newY > bounds.Bottom - Me.Height Then
					newY = bounds.Bottom - Me.Height
				End If

				If newX < bounds.Left Then
					newX = bounds.Left
				End If
				If newY < bounds.Top Then
					newY = bounds.Top
				End If

				Me.Location = New Point(newX, newY)
			End If
		Catch ex As Exception
		End Try

	End Sub

	Private Sub Me_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
	End Sub

	Private Sub pBoxSign_MouseDown(sender As Object, e As MouseEventArgs) Handles picboxSign.MouseDown
		' Shifted by the child's location so m_CursorOffset ends up in this control's coordinates,
		' not the picture box's.
		e = New MouseEventArgs(e.Button, e.Clicks, e.X + picboxSign.Location.X, e.Y + picboxSign.Location.Y, e.Delta)
		OnMouseDown(e)
	End Sub

	Private Sub pBoxSign_MouseMove(sender As Object, e As MouseEventArgs) Handles picboxSign.MouseMove
		' Passed unchanged because Me_MouseMove reads Cursor.Position, not the event coordinates.
		OnMouseMove(e)
	End Sub

	Private Sub pBoxSign_MouseUp(sender As Object, e As MouseEventArgs) Handles picboxSign.MouseUp
		OnMouseUp(e)
	End Sub

	Private Sub pBox_MouseEnter(sender As Object, e As EventArgs) Handles picboxSign.MouseEnter
		OnMouseEnter(e)
	End Sub
	Private Sub pBox_Click(sender As Object, e As EventArgs) Handles picboxSign.Click
		OnClick(e)
	End Sub

	Private Sub pBox_DoubleClick(sender As Object, e As EventArgs) Handles picboxSign.DoubleClick
		OnDoubleClick(e)
	End Sub

	Private Sub lblSignName_Click(sender As Object, e As EventArgs) Handles lblSignName.Click
		OnClick(e)
	End Sub

	Private Sub lblSignName_MouseDown(sender As Object, e As MouseEventArgs) Handles lblSignName.MouseDown
		e = New MouseEventArgs(e.Button, e.Clicks, e.X + lblSignName.Location.X, e.Y + lblSignName.Location.Y, e.Delta)
		OnMouseDown(e)
	End Sub

	Private Sub lblSignName_MouseEnter(sender As Object, e As EventArgs) Handles lblSignName.MouseEnter
		OnMouseEnter(e)
	End Sub

	Private Sub lblSignName_MouseMove(sender As Object, e As MouseEventArgs) Handles lblSignName.MouseMove
		OnMouseMove(e)
	End Sub

	Private Sub lblSignName_MouseUp(sender As Object, e As MouseEventArgs) Handles lblSignName.MouseUp
		OnMouseUp(e)
	End Sub

	Private Sub lblSignName_DoubleClick(sender As Object, e As EventArgs) Handles lblSignName.DoubleClick
		OnDoubleClick(e)
	End Sub

	Private Sub lblSignName_Resize(sender As Object, e As EventArgs) Handles lblSignName.Resize
		' Skipping non-positive heights avoids asking Font for a zero or negative size.
		If Me.ClientSize.Height <= 0 Then Exit Sub
		' Font height follows the client height, e.g. 60 pixels gives 10 points.
		lblSignName.Font = New Font("Consolas", CSng(Me.ClientSize.Height / 6))
	End Sub

	Private Sub TableLayoutPanel1_Click(sender As Object, e As EventArgs) Handles TableLayoutPanel1.Click
		OnClick(e)
	End Sub

	Private Sub TableLayoutPanel1_MouseDown(sender As Object, e As MouseEventArgs) Handles TableLayoutPanel1.MouseDown
		OnMouseDown(e)
	End Sub

	Private Sub TableLayoutPanel1_MouseEnter(sender As Object, e As EventArgs) Handles TableLayoutPanel1.MouseEnter
		OnMouseEnter(e)
	End Sub

	Private Sub TableLayoutPanel1_MouseMove(sender As Object, e As MouseEventArgs) Handles TableLayoutPanel1.MouseMove
		OnMouseMove(e)
	End Sub

	Private Sub TableLayoutPanel1_MouseUp(sender As Object, e As MouseEventArgs) Handles TableLayoutPanel1.MouseUp
		OnMouseUp(e)
	End Sub

	Private Sub TableLayoutPanel1_DoubleClick(sender As Object, e As EventArgs) Handles TableLayoutPanel1.DoubleClick
		OnDoubleClick(e)
	End Sub

	Private Sub me_Load(sender As Object, e As EventArgs) Handles Me.Load
		' Store the inital size of the control and get the distance from the Form edges.
		width_aspectRatio = Me.Parent.Width / Me.Width
		height_aspectRatio = Me.Parent.Height / Me.Height
		loc_X_aspectRatio = Me.Parent.Width / Me.Location.X
		loc_Y_aspectRatio = Me.Parent.Height / Me.Location.Y
	End Sub


	Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
		' The sign is selected first, then the floor plans' remove command asks and deletes it.
		IsSelected = True
		Dim scheme As SchemeScreen = TryCast(Parent, SchemeScreen)
		If scheme IsNot Nothing Then scheme.SelectedLuminaireSign = Me
		' The null-conditional call does nothing when the form is not a FrmMain.
		TryCast(FindForm(), FrmMain)?.DeleteSelectedLuminaireSign(Me, e)
	End Sub

	Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
		' Stopping the timer ends ticks that would change the image after disposal.
		tmrBlinkIcon.Stop()
	End Sub

#End Region ' Control resizer

	Public ReadOnly Property LuminOkImage As Image
		Get
			' If Luminaire or Model is Nothing the test is Nothing, which If treats as False,
			' giving the non-maintained image.
			If Luminaire?.Model?.IsMaintained Then
				Return EventTextMapper.luminSign_Green
			Else
				Return EventTextMapper.luminSign_Green_NM
			End If
		End Get
	End Property

	''
	'' End control resizer
	''

#End Region ' Control mover (without RuntimeMover)

End Class
End Namespace
