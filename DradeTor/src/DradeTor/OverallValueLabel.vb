' Shows a caption and a value as one clickable tile. The two labels and the layout panel beneath
' them report clicks and mouse presses through three custom events, and the constructor routes
' those back into the control's own Click, MouseDown and MouseUp, so a host only needs to
' subscribe to the control itself. The control's own MouseDown darkens its background, and MouseUp
' puts back the colour captured at Load. The public properties read and write the labels directly
' and keep no state of their own.
Imports System.ComponentModel

Namespace DradeTor
''' <summary>
''' Marks Click as the default event, so double-clicking the control in the designer creates a Click
''' handler.
''' </summary>
<DefaultEvent("Click")> Public Class OverallValueLabel
    ''' <summary>
    ''' Read once in Load. Because every MouseUp restores this value while shading is on, a
    ''' BackColor assigned after Load is overwritten by the next MouseUp.
    ''' </summary>
    Private initialBackgroundColor As Color
    ''' <summary>
    ''' When True, MouseDown passes the current BackColor to ShadeColor with -0.15 and MouseUp
    ''' restores initialBackgroundColor. Since the shade is applied to the current colour, two downs
    ''' without an up would shade twice, though one up still restores the original.
    ''' </summary>
    Public Property ChangeColorOnMouseDown As Boolean = True

#Region "Public props"
    Public Property ValueName As String
        Get
            Return lblValueName.Text
        End Get
        Set(value As String)
            lblValueName.Text = value
        End Set
    End Property

    Public Property Value As String
        Get
            Return lblValue.Text
        End Get
        Set(ByVal value_ As String)
            lblValue.Text = value_
        End Set
    End Property

    Public Property Image As Image
        Get
            Return lblValue.Image
        End Get
        Set(value As Image)
            lblValue.Image = value
        End Set
    End Property

    Public Property ValueFont As Font
        Get
            Return lblValue.Font
        End Get
        Set(ByVal value_ As Font)
            lblValue.Font = value_
        End Set
    End Property

    Public Property ValueNameFont As Font
        Get
            Return lblValueName.Font
        End Get
        Set(ByVal value_ As Font)
            lblValueName.Font = value_
        End Set
    End Property

    Public Property ValueNameForecolor As Color
        Get
            Return lblValueName.ForeColor
        End Get
        Set(ByVal value_ As Color)
            lblValueName.ForeColor = value_
        End Set
    End Property

#End Region

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        'raise the control's own events when a child control raises one
        AddHandler ChildControlClicked, AddressOf ParentControl_Clicked
        ' The handler names are crossed over, but the net routing is direct: ChildControlMouseDown
        ' ends in OnMouseDown and ChildControlMouseUp ends in OnMouseUp.
        AddHandler ChildControlMouseDown, AddressOf ParentControl_MousUpHandler
        AddHandler ChildControlMouseUp, AddressOf ParentControl_MouseDownHandler
    End Sub

    'handlers that raise the control's own events so they're invoked when user clicks a child
    Private Sub ParentControl_MouseDownHandler(ByVal e As Object, ByVal f As EventArgs)
        ' f is the child's MouseEventArgs passed on unchanged, so its X and Y are relative to the
        ' label or panel that was pressed, not to this control.
        OnMouseUp(f)
    End Sub
    Private Sub ParentControl_MousUpHandler(ByVal e As Object, ByVal f As EventArgs)
        OnMouseDown(f)
    End Sub
    Private Sub ParentControl_Clicked(ByVal e As Object, ByVal f As EventArgs)
        ' Only clicks on a label or the panel arrive here; a click on the control's own surface
        ' raises Click directly.
        OnClick(f)
    End Sub

#Region "Child Contorol Handlers"

    ''' <summary>
    ''' Changes color while the mouse is down.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="f"></param>
    Private Sub OverallValueLabel_MouseDown(ByVal e As Object, ByVal f As MouseEventArgs) Handles Me.MouseDown
        'change color when mouse is down
        If ChangeColorOnMouseDown = True Then BackColor = App.EventTextMapper.ShadeColor(BackColor, -0.15F)
    End Sub
    ''' <summary>
    ''' Restores color when the mouse is up.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="f"></param>
    Private Sub OverallValueLabel_MouseUp(ByVal e As Object, ByVal f As MouseEventArgs) Handles Me.MouseUp
        'restore color
        If ChangeColorOnMouseDown = True Then BackColor = initialBackgroundColor
    End Sub

    ''' <summary>
    ''' Raises mouse down in parent to be processed.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="f"></param>
    Private Sub Child_MouseDownHandler(ByVal e As Object, ByVal f As MouseEventArgs) Handles lblValue.MouseDown
        ' The forwarded event runs the shading handler and any host MouseDown handlers inside this
        ' Try. Their exceptions therefore end here as a toast on the main form plus an errors-log
        ' entry, instead of propagating further.
        Try
            OnChildControlMouseDown(f)
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            ' The log entry is the message, then Config.NewLine, then the stack trace.
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Config.ErrorsLogPath, ex.Message & Config.NewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Raises mouse up in parent to be processed.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="f"></param>
    Private Sub Child_MouseUpHandler(ByVal e As Object, ByVal f As MouseEventArgs) Handles lblValue.MouseUp
        ' Same routing for MouseUp, so exceptions from the colour restore and from host MouseUp
        ' handlers are also caught and logged.
        Try
            OnChildControlMouseUp(f)
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Config.ErrorsLogPath, ex.Message & Config.NewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Raises mouse down in parnet
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="f"></param>
    Private Sub ChildControl_MouseDownHandler(ByVal e As Object, ByVal f As System.Windows.Forms.MouseEventArgs) Handles lblValueName.MouseDown
        ' The caption label forwards its presses the same way as lblValue, so either label darkens
        ' the whole control.
        Try
            OnChildControlMouseDown(f)
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Config.ErrorsLogPath, ex.Message & Config.NewLine & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Raises mouse up in parent.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="f"></param>
    Private Sub ChildControl_MesUpHandler(e As Object, f As MouseEventArgs) Handles lblValueName.MouseUp
        Try
            OnChildControlMouseUp(f)
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Config.ErrorsLogPath, ex.Message & Config.NewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub TableLayoutPanel_MouseDownHandler(ByVal e As Object, ByVal f As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel1.MouseDown
        ' The panel's handlers cover presses that land in the gaps between the two labels.
        Try
            OnChildControlMouseDown(f)
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Config.ErrorsLogPath, ex.Message & Config.NewLine & ex.StackTrace)
        End Try
    End Sub
    Private Sub TableLayoutPanel_MesUpHandler(e As Object, f As MouseEventArgs) Handles TableLayoutPanel1.MouseUp
        Try
            OnChildControlMouseUp(f)
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Config.ErrorsLogPath, ex.Message & Config.NewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub ChildControl_Clicked(e As Object, f As EventArgs) Handles Me.Click
    End Sub
#End Region

#Region "New click methods"
    ''' <summary>
    ''' Raised with Me as the sender rather than the child, so handlers cannot tell which part was
    ''' clicked.
    ''' </summary>
    Public Event ChildControlClicked As EventHandler
    Protected Overridable Overloads Sub OnChildControlClicked(ByVal e As EventArgs)
        RaiseEvent ChildControlClicked(Me, e)
    End Sub

    Public Event ChildControlMouseDown As EventHandler
    ''' <summary>
    ''' Handled in the constructor, so raising this event also raises the control's own MouseDown.
    ''' </summary>
    Protected Overridable Overloads Sub OnChildControlMouseDown(ByVal e As EventArgs)
        RaiseEvent ChildControlMouseDown(Me, e)
    End Sub

    Public Event ChildControlMouseUp As EventHandler
    Protected Overridable Overloads Sub OnChildControlMouseUp(ByVal e As EventArgs)
        RaiseEvent ChildControlMouseUp(Me, e)
    End Sub
#End Region

    Private Sub LabelValueName_Clicked(e As Object, f As EventArgs) Handles lblValueName.Click
        OnChildControlClicked(f)
    End Sub

    Private Sub LabelValue_Clicked(e As Object, f As EventArgs) Handles lblValue.Click
        OnChildControlClicked(f)
    End Sub

    Private Sub TableLayoutPanel_Clicked(e As Object, f As EventArgs) Handles TableLayoutPanel1.Click
        ' Click handlers are not wrapped in Try, so exceptions from host Click handlers propagate
        ' normally.
        OnChildControlClicked(f)
    End Sub

    Private Sub OverallValueLabel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Captured at Load rather than in New, so a BackColor that the host form's designer code
        ' sets after construction is the one restored on MouseUp.
        initialBackgroundColor = BackColor
    End Sub
End Class
End Namespace
