Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowserForTablet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblTabletBrowserTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 30)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(924, 507)
        Me.WebBrowser1.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnClose.Location = New System.Drawing.Point(899, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 50
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTabletBrowserTitle
        '
        Me.lblTabletBrowserTitle.Font = New System.Drawing.Font("Trebuchet MS", 18.0!)
        Me.lblTabletBrowserTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTabletBrowserTitle.Location = New System.Drawing.Point(95, 0)
        Me.lblTabletBrowserTitle.Name = "lblTabletBrowserTitle"
        Me.lblTabletBrowserTitle.Size = New System.Drawing.Size(741, 28)
        Me.lblTabletBrowserTitle.TabIndex = 135
        Me.lblTabletBrowserTitle.Text = "Browser"
        Me.lblTabletBrowserTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmBrowserForTablet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(930, 540)
        Me.Controls.Add(Me.lblTabletBrowserTitle)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.WebBrowser1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBrowserForTablet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmBrowserForTablet"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTabletBrowserTitle As System.Windows.Forms.Label
End Class
End Namespace
