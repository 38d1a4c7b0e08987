''' <summary>
''' Help > Help: a short read-only guide to the main window.
''' </summary>
Public Class frmHelp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtHelp
        '
        Me.txtHelp.Location = New System.Drawing.Point(12, 12)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(456, 250)
        Me.txtHelp.Text = "Add: pick a kind on the New Control tab, enter its text (one item per line for Combo, List and Radio) and size, and press Add." & vbCrLf & vbCrLf & _
            "Select: click a control on the dialog; it turns red and the Active Control tab shows it. Right-click > Deselect Control clears it." & vbCrLf & vbCrLf & _
            "Edit: change text, items or size on the Active Control tab and press Edit; the -/+ buttons step the width and height." & vbCrLf & vbCrLf & _
            "Lock: Lock, Lock All, Unlock All and Unlock one disable and enable controls." & vbCrLf & vbCrLf & _
            "Move: use the arrow buttons, or left-click on the dialog to drop the selected control there; with Options > Dynamic Move it follows the mouse." & vbCrLf & vbCrLf & _
            "Delete: Delete or right-click > Delete Control removes the selected control." & vbCrLf & vbCrLf & _
            "SaveSELVAVO (Ctrl+K) writes the SELVAVO script; SaveLAY (Ctrl+L) saves the layout and Open (Ctrl+O) loads it again." & vbCrLf & vbCrLf & _
            "Register: Help > Registration Info gives your register key; Help > Activate Product takes the activation key."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(393, 270)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        '
        'frmHelp
        '
        Me.AcceptButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(480, 305)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.ResumeLayout(False)
    End Sub
#End Region

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' btnClose is also the AcceptButton, so pressing Enter closes the form the same way as
        ' clicking it.
        Me.Close()
    End Sub
End Class
