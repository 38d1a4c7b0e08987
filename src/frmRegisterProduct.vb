''' <summary>
''' Help > Activate Product: takes the activation key for the register key and registers the copy
''' when it is the right one.
''' </summary>
Public Class frmRegisterProduct
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents txtActivationKey As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.lblCurrent = New System.Windows.Forms.Label
        Me.txtActivationKey = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblCurrent
        '
        Me.lblCurrent.Location = New System.Drawing.Point(12, 12)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(316, 50)
        '
        'txtActivationKey
        '
        Me.txtActivationKey.Location = New System.Drawing.Point(12, 68)
        Me.txtActivationKey.Name = "txtActivationKey"
        Me.txtActivationKey.Size = New System.Drawing.Size(316, 20)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(172, 98)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(253, 98)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        '
        'frmRegisterProduct
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(340, 133)
        Me.Controls.Add(Me.lblCurrent)
        Me.Controls.Add(Me.txtActivationKey)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmRegisterProduct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate Product"
        Me.ResumeLayout(False)
    End Sub
#End Region

    Private Sub frmRegisterProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCurrent.Text = "User name: " & Cryptone.strUserName & vbCrLf & _
                          "Register key: " & Cryptone.strRegisterKey & vbCrLf & _
                          "Enter your activation key:"
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtActivationKey.Text <> Cryptone.ActivateKey(Cryptone.strRegisterKey, Cryptone.strSeedKey) Then
            MessageBox.Show("The activation key is not valid.", "Activate Product", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Cryptone.strActivationKey = txtActivationKey.Text
        Cryptone.blnIsRegistered = True
        Cryptone.blnMnuRegisterProduct = False
        Cryptone.WriteConfigFile()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
