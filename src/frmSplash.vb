''' <summary>
''' The unregistered notice. frmMain shows it on the first paint and after each counted save
''' while the copy is not registered.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.lblNotice = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNotice
        '
        Me.lblNotice.Location = New System.Drawing.Point(12, 12)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(316, 70)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(253, 90)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        '
        'frmSplash
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(340, 125)
        Me.Controls.Add(Me.lblNotice)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSplash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unregistered copy"
        Me.ResumeLayout(False)
    End Sub
#End Region

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblNotice.Text = "This copy is unregistered." & vbCrLf & _
                         "You may save five SELVAVO scripts before you register." & vbCrLf & _
                         "Scripts saved so far: " & Cryptone.intNumberOfTimesSaved & " of 5."
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
