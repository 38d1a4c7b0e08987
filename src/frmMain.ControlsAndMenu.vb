Imports Microsoft.Win32
Imports WelsaTor.Cryptone

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Controls"
    'Global Arguments 

    'Lock all the controls on the Panel3 = Dialog Box
    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click, mnuLockControl.Click

        'Declarations
        Dim clrControl1 As Color
        Dim cntrlControl As Control

        clrControl1 = Me.BackColor
        For Each cntrlControl In Panel3.Controls
            ' A red back colour marks the active control. Restoring the form colour releases it,
            ' so RedControl no longer finds it.
            If cntrlControl.BackColor.Equals(Color.Red) Then
                cntrlControl.BackColor = clrControl1
                ' A GroupBox goes to the back so controls placed over it stay visible once they
                ' are locked.
                If cntrlControl.Name = "GroupBox" Then
                    cntrlControl.SendToBack()
                End If
                cntrlControl.Enabled = False
                ' Return to the first tab once the selected control has been released.
                tbControl.SelectedIndex = 0
            End If
        Next

        SetRightClickMenu()

    End Sub

    'Unlock all the controls on the Panel3 = Dialog Box
    Private Sub btnUnlockAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlockAll.Click

        'Declarations
        Dim cntrlControl As Control
        Dim blnControl As Boolean
        blnControl = False

        ' Enabling and then checking repeats until every control on Panel3 reports Enabled, and
        ' only then moves on.
        Do
            'Set all Controls on Panel3 to Enabled
            For Each cntrlControl In Panel3.Controls
                ' GroupBoxes go to the back first so the controls placed inside them remain on
                ' top.
                If cntrlControl.Name = "GroupBox" Then
                    cntrlControl.SendToBack()
                End If
                cntrlControl.Enabled = True
            Next

            For Each cntrlControl In Panel3.Controls
                If cntrlControl.Enabled = False Then
                    blnControl = True
                    Exit For
                Else
                    blnControl = False
                End If
            Next
        Loop While blnControl = True

        SetRightClickMenu()

    End Sub

    'Lock all Controls on the Panel3 = Dialog Box
    Private Sub btnLockAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockAll.Click

        'Declarations
        Dim cntrlControl As Control

        ColorDefault()

        'Set focus to i.e. prevent the automatic opening of the property to the red control
        btnLockAll.Focus()

        'If Controls where placed inside the groupbox
        'and the user locks it all then the controls
        'will be sent to back (not visible)
        ControlSendToBack()

        'Set Enabled to False on all controls on Panel3
        For Each cntrlControl In Panel3.Controls
            ' Every control is disabled, including any that are hidden.
            cntrlControl.Enabled = False
        Next

        SetRightClickMenu()

    End Sub

    'Change the Dialog box Title
    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click

        'Declarations
        Dim strMessage As String
        Dim strTitle As String
        Dim strDefault As String
        Dim intXPos As Integer
        Dim intYPos As Integer

        'Set Message, Title, the default selected text and
        'the location of the inputbox
        strMessage = "Enter new Dialog Box Name..."
        strTitle = "Dialog Box Name change"
        strDefault = lblTitle.Text
        ' The input box opens 30 pixels right of and 70 pixels below the form's top-left corner.
        intXPos = Me.Left + 30
        intYPos = Me.Top + 70

        'Validate the input if nothing was entered 
        'then keep old Dialog Box name
        lblTitle.Text = (InputBox(strMessage, strTitle, strDefault, intXPos, intYPos))
        ' InputBox returns an empty string when the user cancels, so a blank or whitespace-only
        ' answer keeps the old title.
        If Trim(lblTitle.Text).Length <= 0 Then
            lblTitle.Text = strDefault
        End If

    End Sub

    'If a control is placed inside a groupbox then this
    'is an issue if the user clicks the lock / unlock all buttons
    'this to solve this issue
    Private Sub ControlSendToBack()

        'Declarations
        Dim cntrlControl As Control

        ' Only enabled controls are reordered, so btnLockAll calls this before it disables them.
        For Each cntrlControl In Panel3.Controls
            If cntrlControl.Enabled Then
                If cntrlControl.Name = "GroupBox" Then
                    cntrlControl.SendToBack()
                Else
                    cntrlControl.BringToFront()
                End If
            End If
        Next

    End Sub

    'Get the Width and height of the Panel3 Dialog Box
    Private Sub GetPanel3WidthHeight()

        ' This is the usable area of Panel3, not counting the width of Panel2 and the height of
        ' Panel4. For example, 400 - 100 gives 300.
        Panel3Width = Panel3.Width - Panel2.Width
        Panel3Height = Panel3.Height - Panel4.Height

    End Sub

    'Remove the selected control from the form
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, mnuDeleteControl.Click

        ' Any exception in the delete path shows the out-of-boundary message, whatever its real
        ' cause.
        Try

            'If a red control is present
            If Not IsNothing(RedControl()) Then

                Dim dlgResult = MessageBox.Show("Are you sure you want to delete the active Control?", _
                "Delete Control", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If dlgResult = DialogResult.Yes Then

                    'Remove the selected control from the Panel3 box i.e. hence dialog Box
                    Panel3.Controls.Remove(RedControl())
                    tbControl.SelectedIndex = 0

                    'When a control is deleted then clear the control name field
                    lblCtrlName.Text = String.Empty

                End If

            End If

        Catch

            MessageBox.Show("The Control you are trying to delete is partially or totally outside the Dialog Box boundries." & _
                            vbCrLf & "Please drag control inside the Dialog boundry.", "Out of Boundry", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    'Edit the text on the control horizontally and vertically
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        'Make sure an active control is present
        If IsNothing(RedControl()) Then Exit Sub

        'Message failed check see function
        If blnFieldError = True Then
            ' CInt on the width and height fields below would throw on non-numeric text, so the
            ' edit stops here while blnFieldError is set.
            MessageBox.Show("One of the text fields has a invalid entry!" & vbCrLf & "Please enter a new value!", "Field Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Extra secuity to make sure the NotePad field (content) is not empty
        If txtEditText.Text.Trim() = "" Then
            ' A blank text field falls back to the control's Name, so the line count below is at
            ' least one.
            txtEditText.Text = RedControl.Name
        End If

        'Local declarations
        Dim intNumberOfLines As Integer
        ' txtStr is declared with upper bound intNumberOfLines, so it has intNumberOfLines + 1
        ' slots. Only 0 to intNumberOfLines - 1 are filled, and the last slot stays Nothing.
        Dim intTheLongest As Integer
        Dim i As Integer
        Dim clsString As StringManipulation
        Dim clsTxtTrim As TextFileIn
        Dim objControl As Control
        Dim objGraphics As Graphics
        Dim objStringSize As SizeF
        Dim objGraphics2 As Graphics
        Dim strLongestString As String
        Dim objStringSize2 As SizeF
        Dim intXPos As Integer, intYPos As Integer
        Dim i1 As Integer, iLenText As Integer
        Dim i2 As Integer
        Dim i1Chk As Boolean

        'New object for the string manipulation
        clsString = New StringManipulation
        clsTxtTrim = New TextFileIn

        'Get the amount of lines
        intNumberOfLines = clsString.GetAmountOfLines(clsTxtTrim.TrimEndChr10(txtEditText.Text))

        'Transform the text to a array
        Dim txtStr(intNumberOfLines) As String


        For i = 0 To intNumberOfLines - 1
            ' The text is split again on every pass, and only line i of the result is kept.
            txtStr(i) = clsString.GetTextAsStringArray(txtEditText.Text)(i)
        Next

        If Not IsNothing(RedControl()) Then

            Select Case RedControl.Name

                ' These case names match the Name values given to controls when they are placed,
                ' not their .NET types.
                Case "GroupBox"

                    RedControl.Text = txtEditText.Text
                    RedControl.Width = CInt(txtEditWidth.Text)
                    RedControl.Height = CInt(txtEditHeight.Text)

                Case "Button"

                    RedControl.Text = txtEditText.Text
                    RedControl.Width = CInt(txtEditWidth.Text)

                Case "CheckBox"

                    objGraphics = Me.CreateGraphics
                    objStringSize = objGraphics.MeasureString(txtEditText.Text, Panel3.Font)
                    objGraphics.Dispose()

                    ' The extra 20 pixels leave room for the check mark. For example, text
                    ' measuring 60 wide gives a width of 80.
                    RedControl.Width = objStringSize.Width + 20
                    RedControl.Height = objStringSize.Height
                    RedControl.Text = txtEditText.Text

                Case "ComboBox"

                    ' CurrentObject has to hold this same ComboBox. Items are rebuilt from the
                    ' non-empty lines only.
                    CType(CurrentObject, ComboBox).Items.Clear()

                    ' UBound(txtStr) - 1 equals intNumberOfLines - 1, so the unfilled last slot is
                    ' never read.
                    For i = 0 To UBound(txtStr) - 1
                        If Len(txtStr(i)) > 0 Then
                            CType(CurrentObject, ComboBox).Items.Add(txtStr(i))
                        End If
                    Next

                    CType(CurrentObject, ComboBox).SelectedIndex = 0
                    RedControl.Width = CInt(txtEditWidth.Text)

                Case "ListBox"

                    CType(CurrentObject, ListBox).Items.Clear()

                    For i = 0 To UBound(txtStr) - 1
                        If Len(txtStr(i)) > 0 Then
                            CType(CurrentObject, ListBox).Items.Add(txtStr(i))
                        End If
                    Next
                    RedControl.Width = CInt(txtEditWidth.Text)
                    RedControl.Height = CInt(txtEditHeight.Text)

                Case "Label"

                    If txtEditText.Text = "Label" Then txtEditText.Text = "Note"
                    RedControl.Text = txtEditText.Text

                Case "PanelNew"

                    ' A single For Each pass that removes items from the collection it is walking
                    ' can leave some behind, so the pass repeats until Count is 0.
                    Do
                        For Each objControl In CType(CurrentObject, PanelNew).Controls
                            CType(CurrentObject, PanelNew).Controls.Remove(objControl)
                        Next
                    Loop While CType(CurrentObject, PanelNew).Controls.Count > 0

                    ' The default text becomes a single option named Radio. txtStr(0) is changed
                    ' too because the buttons are built from the array.
                    If txtEditText.Text = "PanelNew" Then
                        txtEditText.Text = "Radio"
                        txtStr(0) = "Radio"
                    End If

                    'Get the longest string in the array and resize the width of
                    'the RedControl.Text to that string length
                    intTheLongest = 0
                    ' UBound(txtStr) greater than 1 means more than one line. With one line, that
                    ' line is itself the longest.
                    If UBound(txtStr) > 1 Then
                        For i2 = 0 To UBound(txtStr) - 1
                            If intTheLongest < txtStr(i2).Length Then
                                intTheLongest = txtStr(i2).Length
                                strLongestString = txtStr(i2)
                            End If
                        Next
                    Else
                        intTheLongest = txtStr(0).Length
                        strLongestString = txtStr(0)
                    End If


                    objGraphics2 = Me.CreateGraphics
                    objStringSize2 = objGraphics2.MeasureString(strLongestString, Panel3.Font)

                    'Size of the Panel(PanelNew)
                    CType(CurrentObject, PanelNew).Width = objStringSize2.Width + 20
                    ' The height allows 16.25 per line. For example, 4 lines give a height of 65.
                    CType(CurrentObject, PanelNew).Height = (intNumberOfLines * 16.25)

                    intXPos = 0
                    intYPos = 0

                    'Create all the radio buttons
                    For i = 0 To intNumberOfLines - 1

                        ' iRadioButton keeps counting across every edit and is never reset here.
                        ' Each new button takes the next slot in rdoRadio, so the array must be
                        ' large enough for all buttons ever created.
                        iRadioButton = iRadioButton + 1

                        rdoRadio(iRadioButton) = New RadioButton()

                        'Assign the index to the radio button tag
                        rdoRadio(iRadioButton).Tag = iRadioButton.ToString
                        rdoRadio(iRadioButton).Text = txtStr(i)
                        ' Every button gets the width of the longest option, so the options line
                        ' up with the panel width.
                        rdoRadio(iRadioButton).Width = objStringSize2.Width + 20
                        rdoRadio(iRadioButton).Name = "RadioButton"
                        ' Buttons are disabled so that clicking them in the designer does not
                        ' change the selection.
                        rdoRadio(iRadioButton).Enabled = False
                        rdoRadio(iRadioButton).Location = New Point(intXPos, intYPos)

                        ' intYPos is an Integer, so each sum is rounded. The positions come out as
                        ' 0, 16, 32, 48 rather than multiples of 16.25.
                        intYPos = intYPos + 16.25

                        CType(CurrentObject, PanelNew).Controls.Add(rdoRadio(iRadioButton))

                    Next
                    objGraphics2.Dispose()

                Case "TextBoxDouble"

                    'Make sure only double precision values or integer values are enterable
                    If Not IsNumeric(txtEditText.Text) Then
                        MessageBox.Show("Only double precision values are allowed..." & vbCrLf & "Please enter the value again!", "Field Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtEditText.SelectionStart = 0
                        txtEditText.SelectionLength = txtEditText.Text.Length
                        txtEditText.Focus()
                        ' Exit Sub skips DeSelectRedControl, so the control stays selected and the
                        ' user can correct the value.
                        Exit Sub
                    Else
                        RedControl.Text = txtEditText.Text
                        RedControl.Width = CInt(txtEditWidth.Text)
                    End If

                Case "TextBoxInteger"

                    'Make sure only integer values are enterable
                    i1Chk = False
                    iLenText = txtEditText.Text.Length
                    ' Each character is checked on its own, so a sign, a decimal point or a space
                    ' fails.
                    For i1 = 0 To iLenText - 1
                        If Not IsNumeric(txtEditText.Text.Substring(i1, 1)) Then
                            i1Chk = True
                            Exit For
                        End If
                    Next
                    If i1Chk Then
                        MessageBox.Show("Only numbers 0 through 9 are allowed..." & vbCrLf & "Please enter the number again!", "Field Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtEditText.SelectionStart = 0
                        txtEditText.SelectionLength = txtEditText.Text.Length
                        txtEditText.Focus()
                        Exit Sub
                    Else
                        RedControl.Text = txtEditText.Text
                        RedControl.Width = CInt(txtEditWidth.Text)
                    End If

                Case "TextBoxString"
                    RedControl.Text = txtEditText.Text
                    RedControl.Width = txtEditWidth.Text

            End Select

            'Enable the control again
            RedControl.Enabled = True

        End If

        'When everthing has been done deselect the Active / red control
        DeSelectRedControl()

    End Sub

    'Edit Control props based on the possibilities...
    'means that certain actions need to be reversed 
    'depending on the type of control selected
    Private Sub EditControl(ByVal strControl As String)

        ' The case names must match those in btnEdit. An unknown name leaves the edit fields as
        ' they are.
        Select Case strControl

            Case "GroupBox"

                'Adjust the edit fields for the use of Groupbox controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None
                ' Single-line kinds use a 20-pixel text field. List-style kinds use an 80-pixel
                ' multi-line field with one item per line.
                txtEditText.Height = 20

                'Activate the width and height controls 
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = True
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = True
                btnEditHeightBigger.Enabled = True

            Case "Button"

                'Adjust the edit fields for the use of Button controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None
                txtEditText.Height = 20

                'Deactivate the height controls 
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "CheckBox"

                'Adjust the edit fields for the use of CheckBox controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None

                'Deactivate the width and height controls 
                txtEditWidth.Enabled = False
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = False
                btnEditWidthBigger.Enabled = False
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "ComboBox"

                'Adjust the edit fields for the use of ComboBox controls
                txtEditText.Multiline = True
                txtEditText.ScrollBars = ScrollBars.Vertical
                txtEditText.Height = 80

                'Activate the width control and deactivate the Height controls
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "ListBox"

                'Adjust the edit fields for the use of ListBox controls
                txtEditText.Multiline = True
                txtEditText.ScrollBars = ScrollBars.Vertical
                txtEditText.Height = 80

                'Activate the width and height controls
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = True
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = True
                btnEditHeightBigger.Enabled = True

            Case "Label"

                'Adjust the edit fields for the use of Label controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None
                txtEditText.Height = 20

                'Deactivate the width and height controls 
                txtEditWidth.Enabled = False
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = False
                btnEditWidthBigger.Enabled = False
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "PanelNew"

                'Adjust the edit fields for the use of Panel controls
                txtEditText.Multiline = True
                txtEditText.ScrollBars = ScrollBars.Vertical
                txtEditText.Height = 80

                'Deactivate the width and height controls
                txtEditWidth.Enabled = False
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = False
                btnEditWidthBigger.Enabled = False
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "TextBoxDouble"

                'Adjust the edit fields for the use of Textbox controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None
                txtEditText.Height = 20

                'Activate the Width control and deactivate the Height controls
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "TextBoxInteger"

                'Adjust the edit fields for the use of Textbox controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None
                txtEditText.Height = 20

                'Activate the Width control and deactivate the Height controls
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

            Case "TextBoxString"

                'Adjust the edit fields for the use of Textbox controls
                txtEditText.Multiline = False
                txtEditText.ScrollBars = ScrollBars.None
                txtEditText.Height = 20

                'Activate the Width control and deactivate the Height controls
                txtEditWidth.Enabled = True
                txtEditHeight.Enabled = False
                btnEditWidthSmall.Enabled = True
                btnEditWidthBigger.Enabled = True
                btnEditHeightSmall.Enabled = False
                btnEditHeightBigger.Enabled = False

        End Select

    End Sub

    'Locate the active red colored control
    Private Function RedControl() As Control

        'Local declarations
        Dim cntrlControl As Control

        ' This returns the first red control. When there is none, the function ends without a
        ' Return and gives Nothing, which every caller tests first.
        For Each cntrlControl In Panel3.Controls
            If cntrlControl.BackColor.Equals(Color.Red) Then
                Return cntrlControl
            End If
        Next

    End Function

    'Invisible the active Dialog box control
    Private Sub btnInVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInVisible.Click

        'Declarations
        Dim clrTemp As Color

        If Not IsNothing(RedControl()) Then

            'Set the red Control to Invisible 
            RedControl.Visible = False
            ' Setting the form's back colour removes the red mark, so the hidden control is no
            ' longer the active one.
            clrTemp = Me.BackColor
            ' The control is enabled again before the colour is reset, so it is not left locked
            ' while hidden.
            RedControl.Enabled = True
            RedControl.BackColor = clrTemp

            'Default selected page should be 0 
            tbControl.SelectedIndex = 0

            'When a control is become invisible 
            'then clear the control name field
            lblCtrlName.Text = String.Empty

        End If

        SetRightClickMenu()

    End Sub

    'Make all remaining invisible controls visible
    Private Sub btnAllVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllVisible.Click

        Dim cntrlControl As Control

        For Each cntrlControl In Panel3.Controls
            ' This also shows controls that were hidden while locked.
            cntrlControl.Visible = True
        Next

        SetRightClickMenu()

    End Sub

#End Region

#Region "Menu"

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click

        Dim dlgResult As DialogResult
        Dim cntrlControl As Control

        'Make sure a visual control is only placed to 1 DialogBox
        If Panel3.Controls.Count > 0 Then

            dlgResult = MessageBox.Show("The current layout will be deleted!" & vbCrLf & _
                                        "Are you sure you want to do this?", _
                                        "Create new layout", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Warning)

            If dlgResult = DialogResult.Yes Then

                'Delete all controls on the Dialog Box
                Do

                    ' As with the radio panel, a removing pass is repeated until the collection is
                    ' empty.
                    For Each cntrlControl In Panel3.Controls
                        Panel3.Controls.Remove(cntrlControl)
                    Next

                Loop While Panel3.Controls.Count > 0

            End If
        End If
    End Sub

    'Quit this programm
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

        'When the exist is being pressed then make sure the layout not being saved is flushed...
        'This idea is to prevent the large meminory usage...
        If Panel3.Controls.Count > 0 Then

            ' A confirmation appears only when the layout holds controls. An empty layout closes
            ' immediately.
            If MessageBox.Show("The current layout will be lost!" & vbCrLf & _
                            "Are you sure you want to quit?", _
                            "Closing", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Warning) = DialogResult.Yes Then
                Me.Dispose()
            End If
        Else
            Me.Dispose()
        End If

    End Sub

    'Load the About dialog Box
    Private Sub mnuAboutAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutAbout.Click

        'Show the About window
        Dim aboutForm As New frmAbout
        aboutForm.ShowDialog()


    End Sub

    'Inform the user that they will loose their unsaved progress
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim dlgResult As DialogResult

        'Ask for confirmation when a layout is present
        If Panel3.Controls.Count > 0 Then

            dlgResult = MessageBox.Show("The current layout will be lost!" & vbCrLf & _
                                        "Are you sure you want to do this?", _
                                        "Closing SELVAVO Dialog Box Creator", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Warning)

            If dlgResult = DialogResult.Yes Then
                ' Setting Cancel to True keeps the form open. With an empty layout no question is
                ' asked and closing proceeds.
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    'Close the SelvavoDialogBoxCreator programm
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Dim dlgResult As DialogResult

        'Ask for confirmation when a layout is present
        If Panel3.Controls.Count > 0 Then

            dlgResult = MessageBox.Show("The current layout will be lost!" & vbCrLf & _
                                        "Are you sure you want to do this?", _
                                        "Closing SELVAVO Dialog Box Creator", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Warning)

            If dlgResult = DialogResult.Yes Then
                Me.Dispose()
            Else
                ' Answering No returns here, so the registry is saved only when closing goes
                ' ahead.
                Exit Sub
            End If
        Else
            Me.Dispose()
        End If

        'Save the registry unless this setting was default
        If blnDefaultSetting = False Then
            SaveRegistry()
        End If

    End Sub

    Private Sub mnuRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRegister.Click

        Dim registrationForm As New frmRegistration
        registrationForm.ShowDialog()

        Try
            ' The configuration is read again after the dialog, so both register menu items
            ' reflect any registration just made.
            ReadConfigFile()
            mnuRegister.Enabled = blnMnuRegister
            mnuRegisterProduct.Enabled = blnMnuRegisterProduct

        Catch
            ' A failure while reading the configuration is reported, and the menu items keep their
            ' previous state.
            MsgBox("Error number " & Err.Number & ", " & vbCrLf & _
                   "Cause: " & Err.Description, MsgBoxStyle.Critical, "ERROR mnuRegister")
        End Try
    End Sub

#End Region

End Class
