' Lets the user place and drag controls on the design surface Panel3. Panel3_MouseMove records the
' cursor in XLoc and YLoc, shows the coordinates and, when dynamic move is on, moves RedControl to
' the cursor. btnAddNew_Click reads the property fields, splits the text into lines and clears
' highlighting through ColorDefault. It then builds one control of the chosen kind and keeps it in
' that kind's array at the index given by its counter. GetX and GetY position the control, it is
' added to Panel3 with the shared Click, MouseMove and MouseDown handlers, and ControlSendToBack
' finishes.
Option Strict On
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.Resources

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Mouse Events "

    ''' <summary>
    ''' XLoc and YLoc stay as form state after the event, so other code can read the last cursor
    ''' position over Panel3.
    ''' </summary>
    Private Sub Panel3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove

        XLoc = e.X
        YLoc = e.Y

        ' The Y shown is 18 less than the panel coordinate; X is shown as received.
        If mnuCursorLocation.Checked Then mnuCurLoc.Text = "Cursor Location: X = " + XLoc.ToString + ", Y = " + (YLoc - 18).ToString
        If mnuControlLocationCheck.Checked Then mnuControlLocation.Text = ""
        ' Dragging happens only while the menu option is checked and RedControl returns a control.
        If (mnuOptionsDynamicMove.Checked) AndAlso (Not IsNothing(RedControl())) Then
            ' Called before the test below, which compares against Panel3Width and Panel3Height.
            GetPanel3WidthHeight()
            ' The control's top-left corner follows the cursor only while the whole control still
            ' fits. With Panel3Width 600 and a width of 100, it moves only while XLoc is below
            ' 500. Beyond that it stays where it was.
            If (XLoc + RedControl.Width < Panel3Width) And (YLoc + RedControl.Height < Panel3Height) Then
                RedControl().Location = New Point(XLoc, YLoc)
                ' The control is disabled while it follows the cursor; btnAddNew_Click turns it
                ' back on before the next control is built.
                RedControl.Enabled = False
            End If
        End If

    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click

        ' blnFieldError is set elsewhere when a property field holds a bad value; nothing is built
        ' while it is set.
        If blnFieldError Then
            MessageBox.Show("One of the text fields has a invalid entry!" + vbCrLf + "Please enter a new value!", "Field Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim cboName As String = CType(cboCtrlPropName.SelectedItem, String)

        ' Blank text, including text that is only spaces or line breaks, becomes the kind's name,
        ' such as "Button". Every control therefore gets a caption, and the Integer check below
        ' then rejects that name.
        If txtCtrlPropText.Text.Trim() = "" Then txtCtrlPropText.Text = cboName

        Dim StringManip As New StringManipulation
        Dim TextFileInObj As New TextFileIn

        ' The line count is taken from the text with trailing line feeds removed, so a final empty
        ' line is not counted.
        Dim NumberOfLines As Integer = StringManip.GetAmountOfLines(TextFileInObj.TrimEndChr10(txtCtrlPropText.Text))

        ' The upper bound is NumberOfLines, so the array has one more slot than there are lines,
        ' and the last slot stays Nothing. The Combo, List and Radio loops that run to UBound - 1
        ' therefore cover exactly the counted lines.
        Dim TextLines(NumberOfLines) As String

        For i As Integer = 0 To NumberOfLines - 1
            ' The text is split again on every pass, and element i of the new array is kept.
            TextLines(i) = StringManip.GetTextAsStringArray(txtCtrlPropText.Text)(i)
        Next

#Region "Make sure respect changes to form"

        ' This undoes the disable from Panel3_MouseMove on the current control before the new one
        ' is added.
        If Not IsNothing(RedControl()) Then RedControl.Enabled = True
        'dynamic move if enable DO NOT disable
        ColorDefault()

#End Region

        ' Each kind adds 1 to its counter before creating the control, so slot 0 of each array is
        ' never filled and the first control of a kind sits at index 1. Tag holds that index as
        ' text.
        Select Case cboName
#Region "New Box Build and Add Preperation"
            Case "Box"
                iGroupBox += 1
                grpBox(iGroupBox) = New GroupBox
                grpBox(iGroupBox).Tag = CStr(iGroupBox)
                grpBox(iGroupBox).Text = txtCtrlPropText.Text
                ' CInt throws if the width or height field does not convert to a number.
                grpBox(iGroupBox).Width = CInt(txtCtrlPropWidth.Text)
                grpBox(iGroupBox).Height = CInt(txtCtrlPropHeight.Text)
                grpBox(iGroupBox).SendToBack()
                grpBox(iGroupBox).Name = "GroupBox"
                ' GetX and GetY receive half of the control's size, and each then halves it again.
                ' For a box 200 wide on a Panel3 600 wide, with Panel2 200 wide: GetX(100) = 400 \
                ' 2 - 100 \ 2 = 150.
                grpBox(iGroupBox).Location = New Point(GetX((grpBox(iGroupBox).Width \ 2)), _
                                                     (GetY(grpBox(iGroupBox).Height \ 2)))
                'do not put below grid occupation code statements, if wrong name will be added and compile error
                Panel3.Controls.Add(grpBox(iGroupBox))
                AddHandler Me.grpBox(iGroupBox).Click, AddressOf Me.ClickHandler
                AddHandler Me.grpBox(iGroupBox).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.grpBox(iGroupBox).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New Button Build and Add Preperation"
            Case "Button"
                iButton += 1
                btnButton(iButton) = New Button
                btnButton(iButton).Tag = CStr(iButton)
                btnButton(iButton).Text = txtCtrlPropText.Text
                btnButton(iButton).Width = CInt(txtCtrlPropWidth.Text)
                ' Buttons ignore the height field and are always 20 high.
                btnButton(iButton).Height = 20
                btnButton(iButton).BringToFront()
                btnButton(iButton).Name = "Button"
                btnButton(iButton).Location = New Point(GetX(btnButton(iButton).Width \ 2), _
                                                     (GetY(btnButton(iButton).Height \ 2)))
                Panel3.Controls.Add(btnButton(iButton))
                AddHandler Me.btnButton(iButton).Click, AddressOf Me.ClickHandler
                AddHandler Me.btnButton(iButton).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.btnButton(iButton).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New Check Build and Add Preperation"
            Case "Check"
                iCheckBox += 1
                chkBox(iCheckBox) = New CheckBox
                chkBox(iCheckBox).Tag = CStr(iCheckBox)
                chkBox(iCheckBox).Text = txtCtrlPropText.Text

                ' The caption is measured in Panel3's font, so the check box fits its text. The
                ' Graphics object is disposed straight after the one measurement.
                Dim grCheckBox As Graphics = Me.CreateGraphics
                Dim sizChkBox As SizeF = grCheckBox.MeasureString(txtCtrlPropText.Text, Panel3.Font)
                grCheckBox.Dispose()
                ' Width is the measured text width plus 20 pixels; height is the text height.
                chkBox(iCheckBox).Width = CInt(sizChkBox.Width + 20)
                chkBox(iCheckBox).Height = CInt(sizChkBox.Height)

                chkBox(iCheckBox).BringToFront()
                chkBox(iCheckBox).Name = "CheckBox"
                chkBox(iCheckBox).Location = New Point(GetX(chkBox(iCheckBox).Width \ 2), _
                                                     (GetY(chkBox(iCheckBox).Height \ 2)))
                Panel3.Controls.Add(chkBox(iCheckBox))
                AddHandler Me.chkBox(iCheckBox).Click, AddressOf Me.ClickHandler
                AddHandler Me.chkBox(iCheckBox).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.chkBox(iCheckBox).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New Combo Build and Add Preperation"
            Case "Combo"
                iComboBox += 1
                cboBox(iComboBox) = New ComboBox
                cboBox(iComboBox).Tag = CStr(iComboBox)
                ' Each counted line becomes one item, and empty lines are skipped, so items can be
                ' fewer than lines.
                For i As Integer = 0 To UBound(TextLines) - 1
                    If VB.Len(TextLines(i)) > 0 Then cboBox(iComboBox).Items.Add(TextLines(i))
                Next i
                ' The first added item is shown as selected.
                cboBox(iComboBox).SelectedIndex = 0
                cboBox(iComboBox).Width = CInt(txtCtrlPropWidth.Text)
                ' Combo height is fixed at 78 and the height field is not read.
                cboBox(iComboBox).Height = 78
                cboBox(iComboBox).BringToFront()
                cboBox(iComboBox).Name = "ComboBox"
                cboBox(iComboBox).Location = New Point(GetX(cboBox(iComboBox).Width \ 2), _
                                                     (GetY(cboBox(iComboBox).Height \ 2)))
                Panel3.Controls.Add(cboBox(iComboBox))
                AddHandler Me.cboBox(iComboBox).Click, AddressOf Me.ClickHandler
                AddHandler Me.cboBox(iComboBox).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.cboBox(iComboBox).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New List Build and Add Preperation"
            Case "List"
                iListBox += 1
                lstBox(iListBox) = New ListBox
                lstBox(iListBox).Tag = CStr(iListBox)
                For i As Integer = 0 To UBound(TextLines) - 1
                    If VB.Len(TextLines(i)) > 0 Then lstBox(iListBox).Items.Add(TextLines(i))
                Next i
                ' The first item starts selected.
                lstBox(iListBox).SelectedIndex = 0
                lstBox(iListBox).Width = CInt(txtCtrlPropWidth.Text)
                lstBox(iListBox).Height = CInt(txtCtrlPropHeight.Text)
                lstBox(iListBox).BringToFront()
                ' With IntegralHeight off, the list keeps the exact height from the field instead
                ' of snapping to whole item rows.
                lstBox(iListBox).IntegralHeight = False
                lstBox(iListBox).Name = "ListBox"
                lstBox(iListBox).Location = New Point(GetX(lstBox(iListBox).Width \ 2), _
                                                      (GetY(lstBox(iListBox).Height \ 2)))
                Panel3.Controls.Add(lstBox(iListBox))
                AddHandler Me.lstBox(iListBox).Click, AddressOf Me.ClickHandler
                AddHandler Me.lstBox(iListBox).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.lstBox(iListBox).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New Label Build and Add Preperation"
            Case "Note"
                iLabel += 1
                lblLabel(iLabel) = New Label
                lblLabel(iLabel).Tag = CStr(iLabel)
                lblLabel(iLabel).Text = txtCtrlPropText.Text
                ' AutoSize sizes the label to its text, so no width field is read. The Width and
                ' Height passed to GetX and GetY are read straight after this assignment.
                lblLabel(iLabel).AutoSize = True
                lblLabel(iLabel).BringToFront()
                lblLabel(iLabel).Name = "Label"
                lblLabel(iLabel).Location = New Point(GetX(lblLabel(iLabel).Width \ 2), _
                                                      (GetY(lblLabel(iLabel).Height \ 2)))
                Panel3.Controls.Add(lblLabel(iLabel))
                AddHandler Me.lblLabel(iLabel).Click, AddressOf Me.ClickHandler
                AddHandler Me.lblLabel(iLabel).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.lblLabel(iLabel).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New Radio Button Build and Add Preperation"
            Case "Radio"
                Dim intLength As Integer = 0
                Dim strLongestText As String = ""
                ' With more than one line, the first longest line is kept, because the strict
                ' comparison keeps earlier lines on ties. For "Yes", "Maybe", "No" the result is
                ' "Maybe". A single line is taken as it is.
                If UBound(TextLines) > 1 Then
                    For i As Integer = 0 To UBound(TextLines) - 1
                        If intLength < TextLines(i).Length Then
                            intLength = TextLines(i).Length
                            strLongestText = TextLines(i)
                        End If
                    Next i
                Else
                    intLength = TextLines(0).Length
                    strLongestText = TextLines(0)
                End If

                iPanelNew += 1
                ' The radio group is one PanelNew holding one RadioButton per line. Only the panel
                ' is added to Panel3 and wired to the handlers.
                pnlPanel(iPanelNew) = New PanelNew
                ' This Graphics object stays open through the radio loop below and is disposed
                ' after it.
                Dim grPanelNew As Graphics = Me.CreateGraphics
                Dim sizRadioBtn As SizeF = grPanelNew.MeasureString(strLongestText, Panel3.Font)
                ' The panel is as wide as the longest line plus 20 pixels.
                pnlPanel(iPanelNew).Width = CInt(sizRadioBtn.Width + 20)
                ' Each line allows 16.25 pixels, rounded once at the end. Three lines give
                ' CInt(48.75) = 49.
                pnlPanel(iPanelNew).Height = CInt(NumberOfLines * 16.25)
                pnlPanel(iPanelNew).BringToFront()
                pnlPanel(iPanelNew).Name = "PanelNew"
                pnlPanel(iPanelNew).Location = New Point(GetX(pnlPanel(iPanelNew).Width \ 2), _
                                                        (GetY(pnlPanel(iPanelNew).Height \ 2)))
                Panel3.Controls.Add(pnlPanel(iPanelNew))
                AddHandler Me.pnlPanel(iPanelNew).Click, AddressOf Me.ClickHandler
                AddHandler Me.pnlPanel(iPanelNew).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.pnlPanel(iPanelNew).MouseDown, AddressOf Me.MouseDownHandler

#Region "Build Individual radio buttons per string as set into PanelNew"
                Dim intX As Integer = 0
                Dim intY As Integer = 0
                ' Every line, including an empty one, gets its own RadioButton, counted by
                ' iRadioButton across all radio groups.
                For intLine As Integer = 0 To NumberOfLines - 1
                    iRadioButton += 1
                    rdoRadio(iRadioButton) = New RadioButton
                    rdoRadio(iRadioButton).Tag = CStr(iRadioButton)
                    rdoRadio(iRadioButton).Text = TextLines(intLine)
                    Dim siz As SizeF = grPanelNew.MeasureString(TextLines(intLine), Panel3.Font)
                    rdoRadio(iRadioButton).Width = CInt(siz.Width + 20)
                    rdoRadio(iRadioButton).Name = "RadioButton"
                    ' The radio buttons are created disabled, so their panel receives the mouse
                    ' input.
                    rdoRadio(iRadioButton).Enabled = False
                    rdoRadio(iRadioButton).Location = New Point(intX, intY)
                    ' Rounding happens at each step, so 0 + 16.25 becomes 16, then 32.25 becomes
                    ' 32, then 48. Three lines sit at 0, 16 and 32 inside a panel 49 high.
                    intY = CInt(intY + 16.25)
                    pnlPanel(iPanelNew).Controls.Add(rdoRadio(iRadioButton))
                Next
                grPanelNew.Dispose()
#End Region

#End Region

            Case "Double"
                ' IsNumeric tests the whole text. On failure the text is selected for retyping and
                ' the sub exits before iTextBoxDouble changes, so no slot is used.
                If Not IsNumeric(txtCtrlPropText.Text) Then
                    MessageBox.Show("Only double precision values are allowed..." + vbCrLf + "Please enter the value again!", "Field Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCtrlPropText.SelectionStart = 0
                    txtCtrlPropText.SelectionLength = txtCtrlPropText.Text.Length
                    txtCtrlPropText.Focus()
                    Exit Sub
                End If
#Region "New TextBoxDouble Build and Add Preperation"
                iTextBoxDouble += 1
                txtDouble(iTextBoxDouble) = New TextBoxDouble
                txtDouble(iTextBoxDouble).Tag = CStr(iTextBoxDouble)
                txtDouble(iTextBoxDouble).Text = txtCtrlPropText.Text
                txtDouble(iTextBoxDouble).Width = CInt(txtCtrlPropWidth.Text)
                txtDouble(iTextBoxDouble).Name = "TextBoxDouble"
                txtDouble(iTextBoxDouble).BringToFront()
                txtDouble(iTextBoxDouble).Location = New Point(GetX(txtDouble(iTextBoxDouble).Width \ 2), _
                                                     (GetY(txtDouble(iTextBoxDouble).Height \ 2)))
                Panel3.Controls.Add(txtDouble(iTextBoxDouble))
                AddHandler Me.txtDouble(iTextBoxDouble).Click, AddressOf Me.ClickHandler
                AddHandler Me.txtDouble(iTextBoxDouble).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.txtDouble(iTextBoxDouble).MouseDown, AddressOf Me.MouseDownHandler
#End Region

            Case "Integer"

                Dim blnNumeric As Boolean = False
                ' blnNumeric becomes True when any single character fails IsNumeric. A sign or a
                ' decimal point, as in "-5" or "1.5", is therefore rejected just like "12a".
                For i As Integer = 0 To txtCtrlPropText.Text.Length - 1
                    If Not IsNumeric(txtCtrlPropText.Text.Substring(i, 1)) Then blnNumeric = True : Exit For
                Next i
                If blnNumeric Then
                    MessageBox.Show("Only numbers 0 through 9 are allowed..." + vbCrLf + "Please enter the number again!", "Field Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCtrlPropText.SelectionStart = 0
                    txtCtrlPropText.SelectionLength = txtCtrlPropText.Text.Length
                    txtCtrlPropText.Focus()
                    Exit Sub
                End If
#Region "New TextBoxInteger Build and Add Preperation"
                iTextBoxInteger += 1
                txtInteger(iTextBoxInteger) = New TextBoxInteger
                txtInteger(iTextBoxInteger).Tag = CStr(iTextBoxInteger)
                txtInteger(iTextBoxInteger).Text = txtCtrlPropText.Text
                txtInteger(iTextBoxInteger).Width = CInt(txtCtrlPropWidth.Text)
                txtInteger(iTextBoxInteger).BringToFront()
                txtInteger(iTextBoxInteger).Name = "TextBoxInteger"
                txtInteger(iTextBoxInteger).Location = New Point(GetX(txtInteger(iTextBoxInteger).Width \ 2), _
                                                     (GetY(txtInteger(iTextBoxInteger).Height \ 2)))
                Panel3.Controls.Add(txtInteger(iTextBoxInteger))
                AddHandler Me.txtInteger(iTextBoxInteger).Click, AddressOf Me.ClickHandler
                AddHandler Me.txtInteger(iTextBoxInteger).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.txtInteger(iTextBoxInteger).MouseDown, AddressOf Me.MouseDownHandler
#End Region

#Region "New TextBoxString Build and Add Preperation"
            Case "String"
                ' String boxes take the text without any check.
                iTextBoxString += 1
                txtString(iTextBoxString) = New TextBoxString
                txtString(iTextBoxString).Tag = CStr(iTextBoxString)
                txtString(iTextBoxString).Text = txtCtrlPropText.Text
                txtString(iTextBoxString).Width = CInt(txtCtrlPropWidth.Text)
                txtString(iTextBoxString).BringToFront()
                txtString(iTextBoxString).Name = "TextBoxString"
                txtString(iTextBoxString).Location = New Point(GetX(txtString(iTextBoxString).Width \ 2), _
                                                     (GetY(txtString(iTextBoxString).Height \ 2)))
                Panel3.Controls.Add(txtString(iTextBoxString))
                AddHandler Me.txtString(iTextBoxString).Click, AddressOf Me.ClickHandler
                AddHandler Me.txtString(iTextBoxString).MouseMove, AddressOf Me.MouseMoveHandler
                AddHandler Me.txtString(iTextBoxString).MouseDown, AddressOf Me.MouseDownHandler
#End Region

            Case Else
                'extra for future
                ControlSendToBack()
                Exit Sub

        End Select

        ' Every successful build ends here. The two validation exits leave before this call,
        ' though ColorDefault and the re-enable have already run.
        ControlSendToBack()

    End Sub

#End Region

    ''' <summary>
    ''' Resets every direct child of Panel3 to the form's own BackColor, which clears highlight
    ''' colors before a new control is added. Radio buttons inside a PanelNew are not visited
    ''' themselves.
    ''' </summary>
    Private Sub ColorDefault()

        Dim c As Control
        Dim clrBackcolor As Color = BackColor
        For Each c In Panel3.Controls
            c.BackColor = clrBackcolor
        Next

    End Sub

    ''' <summary>
    ''' Returns the X that centers a control of the given width in Panel3's width minus Panel2's
    ''' width, using integer division. With 600 and 200 and a width of 50, it gives 200 - 25 = 175.
    ''' </summary>
    Private Function GetX(ByVal ControlWidth As Integer) As Integer

        Return (Panel3.Width - Panel2.Width) \ 2 - ControlWidth \ 2

    End Function

    ''' <summary>
    ''' Returns the same centering for Y, using Panel3's height minus Panel4's height. With 500 and
    ''' 100 and a height of 10, it gives 200 - 5 = 195.
    ''' </summary>
    Private Function GetY(ByVal ControlHeight As Integer) As Integer

        Return (Panel3.Height - Panel4.Height) \ 2 - ControlHeight \ 2

    End Function

End Class
