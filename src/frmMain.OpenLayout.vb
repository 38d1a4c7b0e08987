' Rebuilds a saved screen layout inside the form's design panel and handles a few related menu
' commands. The open command reads a file through TextFileIn and asks before it discards the
' current layout. It then empties Panel3 and splits the text into records separated by a line of
' five asterisks. The first record sets Panel1's size, the second sets the two splitter positions,
' the third sets the title, and each later record recreates one control. Each recreated control
' goes into a per-kind array indexed by a counter that starts at -1, takes that index as its Tag,
' and is wired to the shared click, mouse-move and mouse-down handlers.
Option Strict On
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " File  Commands IO "


    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click, btnOpen.Click
        ' This takes a file name from openString, checks for its existance.  If it exits it will 
        ' read it in and display it in the CurrentLayOut panel.
        Dim I As Integer

        Dim tOpen As New TextFileIn
        Dim iResult As DialogResult
        Dim strFileContents As String = ""
        Dim strFaceLine() As String
        Dim C As Control
        Dim hasControls As Boolean

        tOpen.Read(False, 1)

        ' An ErrorNumber of -1 after the read ends the command before any prompt, so the current
        ' layout stays as it is.
        If tOpen.ErrorNumber = -1 Then Exit Sub

        iResult = MessageBox.Show("The current layout will be deleted before loading the stored layout!" & ControlChars.CrLf & "Are you sure you want to continue?", "Open saved Layout", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        ' Only a Yes answer clears and reloads; No leaves both the layout and the kind counters
        ' unchanged.
        If iResult = DialogResult.Yes Then

            ' Delete all controls from the test panel.
            hasControls = False
            ' Removing children while a For Each walks the same collection can leave some behind,
            ' so the removal pass repeats and a second loop checks for survivors; the Do ends only
            ' when a scan finds Panel3 empty.
            Do
                For Each C In Panel3.Controls
                    Panel3.Controls.Remove(C)
                Next
                For Each C In Panel3.Controls
                    hasControls = True
                Next
                If hasControls = False Then Exit Do
                hasControls = False
            Loop
            tbControl.SelectedIndex = 0
            strFileContents = tOpen.Text
            Dim buffer() As String
            ' 10/20/03. A file saved with Microsoft Word will have an extra line with no contents 
            '           at the bottom of the file. I created a case where a file saved with Word would 
            '           result in a subscript out of bounds error.
            buffer = Split(strFileContents, "*****" & ControlChars.CrLf)
            ' When the file ends with a stray line after the last separator, the final piece is
            ' only that line ending, such as a CrLf of length 2, and ReDim Preserve drops it while
            ' keeping the earlier pieces; a real record is longer than two characters.
            If buffer(UBound(buffer)).Length <= 2 Then
                ReDim Preserve buffer(UBound(buffer) - 1)
            End If
            '           After the split operation, line count should end at four.  Groupbox, Button Button, Screen Element, and Data lines.
            '           After the chr13 and chr10 are truncated, the line count should only be three.

            ' remove the chr13 and chr10 from each line.
            For I = 0 To UBound(buffer)
                ' Each piece still ends with the line ending that came before the next separator
                ' line, so trimming it keeps the title in buffer(2) and the last field of each
                ' record free of a trailing line break.
                buffer(I) = tOpen.TrimEndChr10(buffer(I))
            Next

            Try
                ' Create the CurrentLayout dialog and place the sameControls into it.
                strFaceLine = Split(buffer(0), ControlChars.CrLf)
                ' Record 0 holds two lines, Panel1's width then its height, for example "400" and
                ' "300"; a line that is not a number makes CType throw into the Catch.
                Panel1.Width = CType(strFaceLine(0), Integer)
                Panel1.Height = CType(strFaceLine(1), Integer)
                strFaceLine = Split(buffer(1), ControlChars.CrLf)
                ' Record 1 holds the two splitter positions in order, Splitter1 first.
                Splitter1.SplitPosition = CType(strFaceLine(0), Integer)
                Splitter2.SplitPosition = CType(strFaceLine(1), Integer)
                ' Record 2 is taken whole as the title, so a title spanning several lines keeps
                ' its inner line breaks.
                lblTitle.Text = buffer(2)


                ' Everything is OK so go ahead and call the file opening routines.
                iGroupBox = -1
                iButton = -1
                iCheckBox = -1
                iComboBox = -1
                iListBox = -1
                iLabel = -1
                iRadioButton = -1
                iTextBoxDouble = -1
                iTextBoxInteger = -1
                iTextBoxString = -1
                iPanelNew = -1
                For I = 3 To UBound(buffer)
                    strFaceLine = Split(buffer(I), ControlChars.CrLf)
                    Select Case strFaceLine(0)
                        Case "GroupBox"
                            iGroupBox = iGroupBox + 1
                            grpBox(iGroupBox) = New GroupBox
                            grpBox(iGroupBox).Tag = iGroupBox.ToString
                            grpBox(iGroupBox).Text = strFaceLine(1)
                            ' GroupBox fields in order are text, x, y, width and height.
                            grpBox(iGroupBox).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            grpBox(iGroupBox).Width = CType(strFaceLine(4), Integer)
                            grpBox(iGroupBox).Height = CType(strFaceLine(5), Integer)
                            grpBox(iGroupBox).SendToBack()
                            grpBox(iGroupBox).Name = "GroupBox"
                            Panel3.Controls.Add(grpBox(iGroupBox))
                            ' Every recreated control gets the same three handlers, so one set of
                            ' click and mouse handlers serves all kinds alike.
                            AddHandler grpBox(iGroupBox).Click, AddressOf ClickHandler
                            AddHandler grpBox(iGroupBox).MouseMove, AddressOf MouseMoveHandler
                            AddHandler grpBox(iGroupBox).MouseDown, AddressOf MouseDownHandler

                        Case "Button"
                            iButton = iButton + 1
                            btnButton(iButton) = New Button
                            btnButton(iButton).Tag = iButton.ToString
                            btnButton(iButton).Text = strFaceLine(1)
                            ' Button fields are text, x, y and width; the height is not stored and
                            ' is fixed at 20.
                            btnButton(iButton).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            btnButton(iButton).Width = CType(strFaceLine(4), Integer)
                            btnButton(iButton).Height = 20
                            btnButton(iButton).BringToFront()
                            btnButton(iButton).Name = "Button"
                            Panel3.Controls.Add(btnButton(iButton))
                            AddHandler btnButton(iButton).Click, AddressOf ClickHandler
                            AddHandler btnButton(iButton).MouseMove, AddressOf MouseMoveHandler
                            AddHandler btnButton(iButton).MouseDown, AddressOf MouseDownHandler

                        Case "CheckBox"
                            iCheckBox = iCheckBox + 1
                            chkBox(iCheckBox) = New CheckBox
                            chkBox(iCheckBox).Tag = iCheckBox.ToString
                            chkBox(iCheckBox).Text = strFaceLine(1)
                            chkBox(iCheckBox).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            Dim g As Graphics = Me.CreateGraphics
                            Dim stringsize As SizeF
                            ' A check box's size is not stored but measured from its text in
                            ' Panel3's font; the extra 20 leaves room for the box, so text
                            ' measuring 50.4 wide gives 70.4, which CType rounds to a width of 70.
                            stringsize = g.MeasureString(strFaceLine(1), Panel3.Font)
                            g.Dispose()
                            chkBox(iCheckBox).Width = CType(stringsize.Width + 20, Integer)
                            chkBox(iCheckBox).Height = CType(stringsize.Height, Integer)
                            chkBox(iCheckBox).BringToFront()
                            chkBox(iCheckBox).Name = "CheckBox"
                            Panel3.Controls.Add(chkBox(iCheckBox))
                            AddHandler chkBox(iCheckBox).Click, AddressOf ClickHandler
                            AddHandler chkBox(iCheckBox).MouseMove, AddressOf MouseMoveHandler
                            AddHandler chkBox(iCheckBox).MouseDown, AddressOf MouseDownHandler

                        Case "ComboBox"
                            iComboBox = iComboBox + 1
                            cboBox(iComboBox) = New ComboBox
                            cboBox(iComboBox).Tag = iComboBox.ToString
                            Dim strArray() As String
                            ' ComboBox field 1 holds all the items joined by ##, and empty pieces
                            ' are skipped, so "Red##Blue##" yields two items.
                            strArray = Split(strFaceLine(1), "##")
                            For val As Integer = 0 To UBound(strArray)
                                If Len(strArray(val)) > 0 Then
                                    cboBox(iComboBox).Items.Add(strArray(val))
                                End If
                            Next
                            ' If the item list yields no items, there is no index 0 to select, so
                            ' this assignment throws and the Catch reports the file as unreadable.
                            cboBox(iComboBox).SelectedIndex = 0
                            ' ComboBox fields 2 to 4 are x, y and width; the height is fixed at
                            ' 78.
                            cboBox(iComboBox).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            cboBox(iComboBox).Width = CType(strFaceLine(4), Integer)
                            cboBox(iComboBox).Height = 78
                            cboBox(iComboBox).BringToFront()
                            cboBox(iComboBox).Name = "ComboBox"
                            Panel3.Controls.Add(cboBox(iComboBox))
                            AddHandler cboBox(iComboBox).Click, AddressOf ClickHandler
                            AddHandler cboBox(iComboBox).MouseMove, AddressOf MouseMoveHandler
                            AddHandler cboBox(iComboBox).MouseDown, AddressOf MouseDownHandler

                        Case "ListBox"
                            iListBox = iListBox + 1
                            lstBox(iListBox) = New ListBox
                            lstBox(iListBox).Tag = iListBox.ToString
                            Dim strArray() As String
                            ' ListBox items use the same ## format as the combo box, followed by
                            ' x, y, width and height in fields 2 to 5.
                            strArray = Split(strFaceLine(1), "##")
                            For val As Integer = 0 To UBound(strArray)
                                If Len(strArray(val)) > 0 Then
                                    lstBox(iListBox).Items.Add(strArray(val))
                                End If
                            Next
                            lstBox(iListBox).SelectedIndex = 0
                            lstBox(iListBox).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            lstBox(iListBox).Width = CType(strFaceLine(4), Integer)
                            lstBox(iListBox).Height = CType(strFaceLine(5), Integer)
                            lstBox(iListBox).BringToFront()
                            ' With IntegralHeight off, the box keeps the stored height exactly
                            ' instead of snapping to a whole number of rows.
                            lstBox(iListBox).IntegralHeight = False
                            lstBox(iListBox).Name = "ListBox"
                            Panel3.Controls.Add(lstBox(iListBox))
                            AddHandler lstBox(iListBox).Click, AddressOf ClickHandler
                            AddHandler lstBox(iListBox).MouseMove, AddressOf MouseMoveHandler
                            AddHandler lstBox(iListBox).MouseDown, AddressOf MouseDownHandler

                        Case "Label"
                            iLabel = iLabel + 1
                            lblLabel(iLabel) = New Label
                            lblLabel(iLabel).Tag = iLabel.ToString
                            lblLabel(iLabel).Text = strFaceLine(1)
                            lblLabel(iLabel).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            ' Label records carry only text, x and y; AutoSize sizes the label
                            ' from its text.
                            lblLabel(iLabel).AutoSize = True
                            lblLabel(iLabel).BringToFront()
                            lblLabel(iLabel).Name = "Label"
                            Panel3.Controls.Add(lblLabel(iLabel))
                            AddHandler lblLabel(iLabel).Click, AddressOf ClickHandler
                            AddHandler lblLabel(iLabel).MouseMove, AddressOf MouseMoveHandler
                            AddHandler lblLabel(iLabel).MouseDown, AddressOf MouseDownHandler

                        Case "PanelNew"
                            Dim arrString() As String
                            ' 5 is the element containing the radio buttons.
                            arrString = Split(strFaceLine(5), "##")
                            Dim j As Integer
                            Dim strMaxLength As String

                            strMaxLength = CStr(arrString(0).Length)
                            For j = 1 To UBound(arrString)
                                If CType(strMaxLength, Double) < arrString(j).Length Then
                                    strMaxLength = CStr(arrString(j).Length)
                                End If
                            Next
                            ' Memorize the object by creating a new one in an array.
                            iPanelNew = iPanelNew + 1
                            pnlPanel(iPanelNew) = New PanelNew
                            pnlPanel(iPanelNew).Location = New Point(CType(strFaceLine(1), Integer), CType(strFaceLine(2), Integer))
                            pnlPanel(iPanelNew).Width = CType(strFaceLine(3), Integer)
                            pnlPanel(iPanelNew).Height = CType(strFaceLine(4), Integer)
                            pnlPanel(iPanelNew).BringToFront()
                            pnlPanel(iPanelNew).Name = "PanelNew"
                            Panel3.Controls.Add(pnlPanel(iPanelNew))
                            AddHandler pnlPanel(iPanelNew).Click, AddressOf ClickHandler
                            AddHandler pnlPanel(iPanelNew).MouseMove, AddressOf MouseMoveHandler
                            AddHandler pnlPanel(iPanelNew).MouseDown, AddressOf MouseDownHandler
                            Dim intX As Integer = 0
                            Dim intY As Integer = 0
                            ' Each option becomes a disabled radio button in a single column at x
                            ' 0; intY grows by 16.25 converted back to Integer, so the tops fall
                            ' at 0, 16, 32 and so on.
                            For j = 0 To UBound(arrString)
                                ' iRadioButton is reset only at the start of the load, not for
                                ' each panel, so radio indexes and Tags run on across every panel
                                ' in the file.
                                iRadioButton = iRadioButton + 1
                                rdoRadio(iRadioButton) = New RadioButton
                                rdoRadio(iRadioButton).Tag = iRadioButton.ToString
                                rdoRadio(iRadioButton).Text = arrString(j)
                                Dim g As Graphics = Me.CreateGraphics
                                Dim stringsize As SizeF
                                stringsize = g.MeasureString(arrString(j), Panel3.Font)
                                g.Dispose()
                                rdoRadio(iRadioButton).Width = CType(stringsize.Width + 20, Integer)
                                rdoRadio(iRadioButton).Name = "RadioButton"
                                rdoRadio(iRadioButton).Enabled = False
                                rdoRadio(iRadioButton).Location = New Point(intX, intY)
                                intY = CType(intY + 16.25, Integer)
                                ' Radio buttons are added to their panel, not to Panel3, and get
                                ' none of the shared handlers; only the panel itself is wired.
                                pnlPanel(iPanelNew).Controls.Add(rdoRadio(iRadioButton))
                            Next

                        Case "TextBoxDouble"
                            iTextBoxDouble = iTextBoxDouble + 1
                            txtDouble(iTextBoxDouble) = New TextBoxDouble
                            txtDouble(iTextBoxDouble).Tag = iTextBoxDouble.ToString
                            txtDouble(iTextBoxDouble).Text = strFaceLine(1)
                            ' TextBoxDouble fields are text, x, y and width; the height is left at
                            ' the control's default.
                            txtDouble(iTextBoxDouble).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            txtDouble(iTextBoxDouble).Width = CType(strFaceLine(4), Integer)
                            txtDouble(iTextBoxDouble).Name = "TextBoxDouble"
                            txtDouble(iTextBoxDouble).BringToFront()
                            Panel3.Controls.Add(txtDouble(iTextBoxDouble))
                            AddHandler txtDouble(iTextBoxDouble).Click, AddressOf ClickHandler
                            AddHandler txtDouble(iTextBoxDouble).MouseMove, AddressOf MouseMoveHandler
                            AddHandler txtDouble(iTextBoxDouble).MouseDown, AddressOf MouseDownHandler

                        Case "TextBoxInteger"
                            iTextBoxInteger = iTextBoxInteger + 1

                            txtInteger(iTextBoxInteger) = New TextBoxInteger
                            txtInteger(iTextBoxInteger).Tag = iTextBoxInteger.ToString
                            txtInteger(iTextBoxInteger).Text = strFaceLine(1)
                            ' TextBoxInteger uses the same field order as TextBoxDouble: text, x,
                            ' y and width.
                            txtInteger(iTextBoxInteger).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            txtInteger(iTextBoxInteger).Width = CType(strFaceLine(4), Integer)
                            txtInteger(iTextBoxInteger).BringToFront()
                            txtInteger(iTextBoxInteger).Name = "TextBoxInteger"
                            Panel3.Controls.Add(txtInteger(iTextBoxInteger))
                            AddHandler txtInteger(iTextBoxInteger).Click, AddressOf ClickHandler
                            AddHandler txtInteger(iTextBoxInteger).MouseMove, AddressOf MouseMoveHandler
                            AddHandler txtInteger(iTextBoxInteger).MouseDown, AddressOf MouseDownHandler

                        Case "TextBoxString"
                            iTextBoxString = iTextBoxString + 1
                            txtString(iTextBoxString) = New TextBoxString
                            txtString(iTextBoxString).Tag = iTextBoxString.ToString
                            txtString(iTextBoxString).Text = strFaceLine(1)
                            ' TextBoxString also reads text, x, y and width in that order.
                            txtString(iTextBoxString).Location = New Point(CType(strFaceLine(2), Integer), CType(strFaceLine(3), Integer))
                            txtString(iTextBoxString).Width = CType(strFaceLine(4), Integer)
                            txtString(iTextBoxString).BringToFront()
                            txtString(iTextBoxString).Name = "TextBoxString"
                            Panel3.Controls.Add(txtString(iTextBoxString))
                            AddHandler txtString(iTextBoxString).Click, AddressOf ClickHandler
                            AddHandler txtString(iTextBoxString).MouseMove, AddressOf MouseMoveHandler
                            AddHandler txtString(iTextBoxString).MouseDown, AddressOf MouseDownHandler

                    End Select

                Next

            Catch
                ' Reached on any exception inside the Try, such as a missing field or a size that
                ' is not a number; controls added before the failure stay in place and nothing is
                ' rolled back.
                MessageBox.Show("Error reading the saved data file. Unable to complete task!", "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Strips line endings from the end of the string by dropping two characters each time the last
    ''' one is a line feed, treating it as the end of a CrLf pair, so "abc" &amp; CrLf &amp; CrLf
    ''' becomes "abc". A string of two or fewer characters ending in a line feed returns empty, and
    ''' an empty string comes back unchanged.
    ''' </summary>
    Private Function TruncateEndOfChr10(ByVal strString As String) As String
        ' Strip the chr13 and chr10 from the end of the string.
        If Len(strString) < 1 Then
            Return strString
        End If
        Do While strString.Substring(strString.Length - 1, 1) = ControlChars.Lf
            If strString.Length > 2 Then
                strString = strString.Substring(0, strString.Length - 2)
            Else
                Return String.Empty
            End If
        Loop
        Return strString
    End Function

    Private Sub Panel3_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3.MouseLeave
        ' Clears the cursor position readout once the pointer leaves the design panel.
        mnuCurLoc.Text = ""
    End Sub

    Private Sub mnuCursorLocation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCursorLocation.Click
        mnuCursorLocation.Checked = Not (mnuCursorLocation.Checked)
    End Sub


    Private Sub mnuControlLocationCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuControlLocationCheck.Click
        mnuControlLocationCheck.Checked = Not (mnuControlLocationCheck.Checked)
    End Sub

    Private Sub mnuSelvavoOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelvavoOutput.Click
        ' Get input from the user in a dialog box, and set the dialog box 
        ' location for the KeyCreator .selvavo output based on that input.
        Dim strPrompt, strTitle, strDefault, strInput As String

        strPrompt = "Enter Dialog Box Location output for KeyCreator! 0 = Top left; 1 = Top right; 2 = Bottom left;" & ControlChars.CrLf & "3 = Buttom right; 4 = Centered."
        strTitle = "Dialog Box Location"
        ' The current strDialogLoc is offered as the default, so pressing OK without editing keeps
        ' the same value.
        strDefault = strDialogLoc

        ' Display message, title, and default value, with the position set to Me.Left and Me.Top 
        ' relative to the parent form.
        strInput = InputBox(strPrompt, strTitle, strDefault, Me.Left + 30, Me.Top + 70)
        ' InputBox returns an empty string on Cancel or on an empty entry, so strDialogLoc stays
        ' unchanged in either case.
        If strInput.Length > 0 Then
            ' Values outside 0 to 4, such as "7" or "-1", and text that is not a number are stored
            ' as "4".
            If Not IsNumeric(strInput) OrElse CType(strInput, Integer) < 0 OrElse CType(strInput, Integer) > 4 Then
                strDialogLoc = "4"
            Else
                ' A valid entry such as "2" is stored exactly as typed, as a string.
                strDialogLoc = strInput
            End If
        End If
    End Sub

#End Region

#Region " Inherited Class"

    ''' <summary>
    ''' TextBox type created for records of kind TextBoxDouble; the load code records its index in
    ''' Tag.
    ''' </summary>
    Public Class TextBoxDouble
        Inherits System.Windows.Forms.TextBox

        Public IndexDouble As Integer

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Messages with code &amp;H204 return before reaching MyBase.WndProc, so the base TextBox
        ''' never handles them; every other message passes through unchanged.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' Ignore the right mouse button down message.
            If m.Msg = &H204 Then Exit Sub
            MyBase.WndProc(m)
        End Sub
    End Class

    Public Class TextBoxInteger
        Inherits System.Windows.Forms.TextBox

        Public IndexInteger As Integer

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Same message filter as TextBoxDouble, so only code &amp;H204 is withheld from the base
        ''' TextBox.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' Ignore the right mouse button down message.
            If m.Msg = &H204 Then Exit Sub
            MyBase.WndProc(m)
        End Sub
    End Class

    Public Class TextBoxString
        Inherits System.Windows.Forms.TextBox

        Public IndexString As Integer

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Same filter again; all messages except &amp;H204 reach the base TextBox.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' Ignore the right mouse button down message.
            If m.Msg = &H204 Then Exit Sub
            MyBase.WndProc(m)
        End Sub
    End Class

    ''' <summary>
    ''' Panel subclass that PanelNew records create as the container for their radio buttons.
    ''' </summary>
    Public Class PanelNew
        Inherits System.Windows.Forms.Panel

        Public IndexPanel As Integer

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

#End Region

End Class
