' Handlers for the form's design surface (Panel3) on the selected control held in RedControl,
' which left-click places, arrow and size buttons nudge one pixel at a time, and Timer1 repeats
' while a button is held. intWhichButton records which of the eight buttons was pressed (0 to 3
' for size, 4 to 7 for moving), so the Click, MouseDown, MouseUp and Tick handlers act on the same
' step. mvarIsDown, mvarIsCounting and intTick pass the press state from MouseDown through Tick to
' Click and MouseUp. Other handlers check the size text boxes and keep both dynamic-move menu
' items in step. Settings go to the VB registry store, and GetRegistry reads back the keys
' SaveRegistry writes.
Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Panel3 placement"
    ''' <summary>
    ''' A left click on the empty panel puts the selected control at XLoc, YLoc, only if its far
    ''' edges stay inside Panel3. A right click refreshes which context menu items are enabled.
    ''' </summary>
    Private Sub Panel3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseDown
        If e.Button = MouseButtons.Left Then
            Dim clrOrigColor As System.Drawing.Color
            clrOrigColor = Me.BackColor
            ' With no selected control, a left click does nothing and shows no message.
            If Not IsNothing(RedControl) Then
                GetPanel3WidthHeight()
                ' Both edges must be strictly inside the panel. For example, with XLoc 100 and a
                ' width of 75, the right edge is 175, so the control is placed when Panel3Width is
                ' 400 and refused when it is 175 or less.
                If (XLoc + RedControl.Width < Panel3Width And YLoc + RedControl.Height < Panel3Height) Then
                    RedControl.Location = New Point(XLoc, YLoc)
                    RedControl.Enabled = True
                    ' After placing, the control is re-enabled and given the form's background
                    ' colour in place of its highlight. The tab and name label are reset, which
                    ' ends the placement.
                    RedControl.BackColor = clrOrigColor
                    tbControl.SelectedIndex = 0
                    lblCtrlName.Text = String.Empty
                Else
                    MessageBox.Show("Unable to place Control! The control would be partially outside of the dialog box", "Control Placement Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
        ' Checked apart from the left button, so the menu state is refreshed without regard to the
        ' left-click branch.
        If e.Button = MouseButtons.Right Then
            SetRightClickMenu()
        End If
    End Sub
#End Region

#Region "Right Menu"
    ''' <summary>
    ''' Toggles dynamic move from the context menu. The options menu item's check mark holds the
    ''' state, blnDynamicMove mirrors it, and this item's caption names the action the next click
    ''' will take.
    ''' </summary>
    Private Sub mnuDynamicMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDynamicMove.Click
        If mnuOptionsDynamicMove.Checked = True Then
            mnuOptionsDynamicMove.Checked = False
            mnuDynamicMove.Text = "Dynamic Move On"
            blnDynamicMove = False
        Else
            mnuOptionsDynamicMove.Checked = True
            mnuDynamicMove.Text = "Dynamic Move Off"
            blnDynamicMove = True
        End If
    End Sub
#End Region

#Region "Resize"
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panel1 takes the form width left over beside tbControl, less a 40-pixel margin, and the
        ' form height less 60. For example, a 1000 by 700 form with a 300-wide tbControl gives
        ' Panel1 660 by 640.
        Panel1.Width = Me.Width - (tbControl.Width + 40)
        Panel1.Height = Me.Height - 60
    End Sub
#End Region

#Region "Dynamic Move"
    ''' <summary>
    ''' Does the same as the context menu toggle, but from the options menu. The new check state is
    ''' set first, and the caption and flag follow from it, so both menus stay consistent.
    ''' </summary>
    Private Sub mnuOptionsDynamicMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsDynamicMove.Click
        mnuOptionsDynamicMove.Checked = Not mnuOptionsDynamicMove.Checked
        If mnuOptionsDynamicMove.Checked = True Then
            mnuDynamicMove.Text = "Dynamic Move Off"
            blnDynamicMove = True
        Else
            mnuDynamicMove.Text = "Dynamic Move On"
            blnDynamicMove = False
        End If
    End Sub
#End Region

#Region "Tool Tip toggle"
    ''' <summary>
    ''' The check mark switches ToolTipNewControl on or off. SaveRegistry persists the check mark.
    ''' </summary>
    Private Sub mnuToolTipToggle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolTipToggle.Click
        mnuToolTipToggle.Checked = Not mnuToolTipToggle.Checked
        If mnuToolTipToggle.Checked = True Then
            ToolTipNewControl.Active = True
        Else
            ToolTipNewControl.Active = False
        End If
    End Sub
#End Region

#Region "Control Props Width and Height Validation"
    ''' <summary>
    ''' Runs after the field loses focus. The field must be digits only and at least 10. On failure
    ''' the text is selected and focus is sent back so the user can retype it.
    ''' </summary>
    Private Sub txtCtrlPropWidth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCtrlPropWidth.Validated
        ' The anchored pattern rejects empty text, signs, spaces and decimals, so CInt below only
        ' sees digit strings.
        If Regex.IsMatch(txtCtrlPropWidth.Text, "^\d+$") = True Then
            ErrorProvider1.SetError(txtCtrlPropWidth, vbNullString)
            ' The error is cleared first so that a valid value of 10 or more leaves no error icon.
            ' For example, "9" passes the pattern but is flagged here, while "10" is accepted.
            If CInt(txtCtrlPropWidth.Text) < 10 Then
                ErrorProvider1.SetError(txtCtrlPropWidth, "Value must be bigger than 9!")
                txtCtrlPropWidth.SelectionStart = 0
                txtCtrlPropWidth.SelectionLength = txtCtrlPropWidth.Text.Length
                txtCtrlPropWidth.Focus()
                ' blnFieldError is shared by all four size fields, so it reflects whichever field
                ' was validated last.
                blnFieldError = True
            Else
                blnFieldError = False
            End If
        Else
            ' A non-digit entry such as "12a" or "" is marked with an error and its whole text is
            ' selected for retyping.
            ErrorProvider1.SetError(txtCtrlPropWidth, "Only Digit's 0-9 allowed")
            txtCtrlPropWidth.SelectionStart = 0
            txtCtrlPropWidth.SelectionLength = txtCtrlPropWidth.Text.Length
            txtCtrlPropWidth.Focus()
            blnFieldError = True
        End If
    End Sub

    ''' <summary>
    ''' The same checks as the width field, applied to the height property field. It shares
    ''' blnFieldError, so the last field validated sets the flag.
    ''' </summary>
    Private Sub txtCtrlPropHeight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCtrlPropHeight.Validated
        If Regex.IsMatch(txtCtrlPropHeight.Text, "^\d+$") = True Then
            ErrorProvider1.SetError(txtCtrlPropHeight, vbNullString)
            If CInt(txtCtrlPropHeight.Text) < 10 Then
                ErrorProvider1.SetError(txtCtrlPropHeight, "Value must be bigger than 9!")
                txtCtrlPropHeight.SelectionStart = 0
                txtCtrlPropHeight.SelectionLength = txtCtrlPropHeight.Text.Length
                txtCtrlPropHeight.Focus()
                blnFieldError = True
            Else
                blnFieldError = False
            End If
        Else
            ErrorProvider1.SetError(txtCtrlPropHeight, "Only Digit's 0-9 allowed")
            txtCtrlPropHeight.SelectionStart = 0
            txtCtrlPropHeight.SelectionLength = txtCtrlPropHeight.Text.Length
            txtCtrlPropHeight.Focus()
            blnFieldError = True
        End If
    End Sub
#End Region

#Region "Registries"
    ''' <summary>
    ''' Restores the saved window bounds, the chosen control type, the menu check marks and the
    ''' output location. When a key is missing, GetSetting returns the default given.
    ''' </summary>
    Private Sub GetRegistry()
        ' Mono centres a CenterScreen form after Load, which would undo the saved place below.
        Me.StartPosition = FormStartPosition.Manual
        ' With no saved values, the form opens at 0,0 with a size of 750 by 600.
        Me.Left = CInt(GetSetting("WelsaTor", "Form", "Left", "0"))
        Me.Top = CInt(GetSetting("WelsaTor", "Form", "Top", "0"))
        Me.Width = CInt(GetSetting("WelsaTor", "Form", "Width", "750"))
        Me.Height = CInt(GetSetting("WelsaTor", "Form", "Height", "600"))
        ' An index outside the combo's item range throws here. The index must be set before
        ' SetNewControlDefaults, which reads it.
        cboCtrlPropName.SelectedIndex = CInt(GetSetting("WelsaTor", "Settings", "ComboItem", "0"))
        SetNewControlDefaults(cboCtrlPropName.SelectedIndex)
        ' Booleans are saved as "True" or "False" text, and CBool turns them back. Each check
        ' defaults to True when nothing is saved.
        mnuOptionsDynamicMove.Checked = CBool(GetSetting("WelsaTor", "Settings", "Dynamic", (True).ToString))
        mnuToolTipToggle.Checked = CBool(GetSetting("WelsaTor", "Settings", "ToolTip", (True).ToString))
        ' Repeats the toggle handlers' mapping so the context menu caption and blnDynamicMove
        ' match the restored check mark.
        If mnuOptionsDynamicMove.Checked = True Then
            mnuDynamicMove.Text = "Dynamic Move Off"
            blnDynamicMove = True
        Else
            mnuDynamicMove.Text = "Dynamic Move On"
            blnDynamicMove = False
        End If
        ' Kept as the saved text, with "4" when absent.
        strDialogLoc = GetSetting("WelsaTor", "Output", "Location", "4")
        mnuCursorLocation.Checked = CBool(GetSetting("WelsaTor", "Settings", "CursorLocation", (True).ToString))
        mnuControlLocationCheck.Checked = CBool(GetSetting("WelsaTor", "Settings", "ControlLocation", (True).ToString))
    End Sub

    ''' <summary>
    ''' Writes every value GetRegistry reads, under the same sections and keys. A key renamed in one
    ''' method but not the other is lost on the next start.
    ''' </summary>
    Private Sub SaveRegistry()
        SaveSetting("WelsaTor", "Form", "Left", Me.Left)
        SaveSetting("WelsaTor", "Form", "Top", Me.Top)
        SaveSetting("WelsaTor", "Form", "Width", Me.Width)
        SaveSetting("WelsaTor", "Form", "Height", Me.Height)
        SaveSetting("WelsaTor", "Settings", "ComboItem", cboCtrlPropName.SelectedIndex)
        SaveSetting("WelsaTor", "Settings", "Dynamic", mnuOptionsDynamicMove.Checked)
        SaveSetting("WelsaTor", "Settings", "ToolTip", mnuToolTipToggle.Checked)
        SaveSetting("WelsaTor", "Output", "Location", strDialogLoc)
        SaveSetting("WelsaTor", "Settings", "CursorLocation", mnuCursorLocation.Checked)
        SaveSetting("WelsaTor", "Settings", "ControlLocation", mnuControlLocationCheck.Checked)
    End Sub
#End Region

#Region "Width and Height Timer and Buttons"
    ''' <summary>
    ''' A single click shrinks the width by one. Held presses are handled by the timer through the
    ''' MouseDown and MouseUp handlers below.
    ''' </summary>
    Private Sub btnEditWidthSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditWidthSmall.Click
        intWhichButton = 0
        If Not IsNothing(RedControl) Then
            ' Width never drops below 10, the same minimum the text box validation enforces. The
            ' text box is updated first and the control's size is read back from it, so no step
            ' is taken while txtEditWidth holds no number.
            If RedControl.Width > 10 And mvarIsCounting = False And IsNumeric(txtEditWidth.Text) Then
                txtEditWidth.Text = CInt(txtEditWidth.Text) - 1
                RedControl.Width = CInt(txtEditWidth.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The button index is set before the timer starts, so each tick shrinks the width.
    ''' </summary>
    Private Sub btnEditWidthSmall_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditWidthSmall.MouseDown
        intWhichButton = 0
        MouseDownPress()
    End Sub
    Private Sub btnEditWidthSmall_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditWidthSmall.MouseUp
        intWhichButton = 0
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' Adds one pixel to the width. Unlike shrinking, there is no upper bound here.
    ''' </summary>
    Private Sub btnEditWidthBigger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditWidthBigger.Click
        intWhichButton = 1
        If Not IsNothing(RedControl) Then
            ' Click is raised before MouseUp. If the timer has already ticked during a hold,
            ' mvarIsCounting is still True and the click adds no extra step. A short press that
            ' ends before the first tick gets exactly one step from here.
            If mvarIsCounting = False And IsNumeric(txtEditWidth.Text) Then
                txtEditWidth.Text = CInt(txtEditWidth.Text) + 1
                RedControl.Width = CInt(txtEditWidth.Text)
            End If
        End If
    End Sub
    Private Sub btnEditWidthBigger_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditWidthBigger.MouseDown
        intWhichButton = 1
        MouseDownPress()
    End Sub
    Private Sub btnEditWidthBigger_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditWidthBigger.MouseUp
        intWhichButton = 1
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' Shrinks the height by one, with the same floor of 10 and the same text-box-first order as
    ''' the width.
    ''' </summary>
    Private Sub btnEditHeightSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditHeightSmall.Click
        intWhichButton = 2
        If Not IsNothing(RedControl) Then
            If RedControl.Height > 10 And mvarIsCounting = False And IsNumeric(txtEditHeight.Text) Then
                txtEditHeight.Text = CInt(txtEditHeight.Text) - 1
                RedControl.Height = CInt(txtEditHeight.Text)
            End If
        End If
    End Sub
    Private Sub btnEditHeightSmall_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditHeightSmall.MouseDown
        intWhichButton = 2
        MouseDownPress()
    End Sub
    Private Sub btnEditHeightSmall_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditHeightSmall.MouseUp
        intWhichButton = 2
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' Adds one pixel to the height, with no upper bound.
    ''' </summary>
    Private Sub btnEditHeightBigger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditHeightBigger.Click
        intWhichButton = 3
        If Not IsNothing(RedControl) Then
            If mvarIsCounting = False And IsNumeric(txtEditHeight.Text) Then
                txtEditHeight.Text = CInt(txtEditHeight.Text) + 1
                RedControl.Height = CInt(txtEditHeight.Text)
            End If
        End If
    End Sub
    Private Sub btnEditHeightBigger_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditHeightBigger.MouseDown
        intWhichButton = 3
        MouseDownPress()
    End Sub

    Private Sub btnEditHeightBigger_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEditHeightBigger.MouseUp
        intWhichButton = 3
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' Marks the button as held and restarts Timer1. Disabling and then enabling it restarts the
    ''' countdown from a full interval.
    ''' </summary>
    Private Sub MouseDownPress()
        mvarIsDown = True
        Timer1.Enabled = False
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Ends a hold. The interval goes back to 500 ms and intTick goes back to 0, so the next hold
    ''' again waits half a second before repeating and then speeds up from the start.
    ''' </summary>
    Private Sub MouseUpPress()
        mvarIsDown = False
        mvarIsCounting = False
        Timer1.Interval = 500
        Timer1.Enabled = False
        Timer1.Enabled = False
        intTick = 0
    End Sub

    ''' <summary>
    ''' Repeats the pressed button's action on each tick while it is held, and shortens the interval
    ''' as the hold goes on.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' intTick counts ticks since the last MouseUp and drives the speed-up below.
        intTick = intTick + 1
        If mvarIsDown = True Then
            ' Setting this lets the Click raised when the button is released skip its own step.
            mvarIsCounting = True
            ' Ticks 1 to 4 set a 250 ms interval, 5 to 9 set 125 ms, 10 to 14 set 75 ms and 15 to
            ' 19 set 10 ms. From tick 20 on the interval is left at 10 ms. The first tick itself
            ' waits the 500 ms set by MouseUpPress.
            If intTick < 5 Then
                Timer1.Interval = 250
            ElseIf intTick < 10 Then
                Timer1.Interval = 125
            ElseIf intTick < 15 Then
                Timer1.Interval = 75
            ElseIf intTick < 20 Then
                Timer1.Interval = 10
            End If
            ' The cases match the indices the button handlers store: 0 to 3 change the size and 4
            ' to 7 move the control.
            Select Case intWhichButton
                Case 0 'Width Reduction
                    ' Size steps go through the text box first and read the size back from it, as
                    ' the click handlers do. Shrinking stops once the size reaches 10.
                    If Not IsNothing(RedControl) And IsNumeric(txtEditWidth.Text) Then
                        If RedControl.Width > 10 Then
                            txtEditWidth.Text = CInt(txtEditWidth.Text) - 1
                            RedControl.Width = CInt(txtEditWidth.Text)
                        End If
                    End If
                Case 1 'Width Increase
                    If Not IsNothing(RedControl) And IsNumeric(txtEditWidth.Text) Then
                        txtEditWidth.Text = CInt(txtEditWidth.Text) + 1
                        RedControl.Width = CInt(txtEditWidth.Text)
                    End If
                Case 2 'Height Reduction
                    If Not IsNothing(RedControl) And IsNumeric(txtEditHeight.Text) Then
                        If RedControl.Height > 10 Then
                            txtEditHeight.Text = CInt(txtEditHeight.Text) - 1
                            RedControl.Height = CInt(txtEditHeight.Text)
                        End If
                    End If
                Case 3 'Height Increase
                    If Not IsNothing(RedControl) And IsNumeric(txtEditHeight.Text) Then
                        txtEditHeight.Text = CInt(txtEditHeight.Text) + 1
                        RedControl.Height = CInt(txtEditHeight.Text)
                    End If
                Case 4 'Up 
                    If Not IsNothing(RedControl) Then
                        Dim X As Int32
                        Dim Y As Int32
                        X = RedControl.Location.X
                        Y = RedControl.Location.Y
                        ' The control moves up only while its top is more than one pixel below
                        ' Panel5's height. For example, with Panel5 30 high, it stops at Y = 31.
                        If Y > 1 + Panel5.Height Then
                            RedControl.Location = New Point(X, Y - 1)
                        End If
                    End If
                Case 5 'Down
                    If Not IsNothing(RedControl) Then
                        Dim X As Int32
                        Dim Y As Int32
                        X = RedControl.Location.X
                        Y = RedControl.Location.Y
                        GetPanel3WidthHeight()
                        ' The panel size is refreshed on each tick. The control moves down while Y
                        ' is below Panel3Height minus its height minus 6. For example, with a
                        ' panel 400 high and a control 20 high, it stops at Y = 374.
                        If Y < (Panel3Height - (1 + RedControl.Height + 5)) Then
                            RedControl.Location = New Point(X, Y + 1)
                        End If
                    End If
                Case 6 'Left
                    If Not IsNothing(RedControl) Then
                        Dim X As Int32
                        Dim Y As Int32
                        X = RedControl.Location.X
                        Y = RedControl.Location.Y
                        ' The left edge is kept at X = 6 or more.
                        If X > 6 Then
                            RedControl.Location = New Point(X - 1, Y)
                        End If
                    End If
                Case 7 'Right
                    If Not IsNothing(RedControl) Then
                        Dim X As Int32
                        Dim Y As Int32
                        X = RedControl.Location.X
                        Y = RedControl.Location.Y
                        GetPanel3WidthHeight()
                        ' The control moves right while X is below Panel3Width minus its width
                        ' minus 5. For example, with a panel 400 wide and a control 75 wide, it
                        ' stops at X = 320.
                        If X < (Panel3Width - (RedControl.Width + 5)) Then
                            RedControl.Location = New Point(X + 1, Y)
                        End If
                    End If
            End Select
        End If
    End Sub
#End Region

#Region "Up Down Left Right Buttons"
    ''' <summary>
    ''' A single click moves the control up one pixel, with the same Panel5-based top limit as the
    ''' timer.
    ''' </summary>
    Private Sub btnU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnU.Click
        intWhichButton = 4
        If Not IsNothing(RedControl) Then
            If mvarIsCounting = False Then
                Dim X As Int32
                Dim Y As Int32
                X = RedControl.Location.X
                Y = RedControl.Location.Y
                If Y > 1 + Panel5.Height Then
                    RedControl.Location = New Point(X, Y - 1)
                End If
            End If
        End If
    End Sub
    Private Sub btnU_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnU.MouseDown
        intWhichButton = 4
        MouseDownPress()
    End Sub
    Private Sub btnU_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnU.MouseUp
        intWhichButton = 4
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' A single click moves the control down one pixel. Here the limit is Panel3Height minus the
    ''' height minus 5. For example, with a panel 400 high and a control 20 high, the control moves
    ''' while Y is below 375.
    ''' </summary>
    Private Sub btnD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD.Click
        intWhichButton = 5
        If Not IsNothing(RedControl) Then
            If mvarIsCounting = False Then
                Dim X As Int32
                Dim Y As Int32
                X = RedControl.Location.X
                Y = RedControl.Location.Y
                GetPanel3WidthHeight()
                If Y < (Panel3Height - (RedControl.Height + 5)) Then
                    RedControl.Location = New Point(X, Y + 1)
                End If
            End If
        End If
    End Sub
    Private Sub btnD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnD.MouseDown
        intWhichButton = 5
        MouseDownPress()
    End Sub
    Private Sub btnD_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnD.MouseUp
        intWhichButton = 5
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' A single click moves the control left one pixel, stopping at X = 6.
    ''' </summary>
    Private Sub btnL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnL.Click
        intWhichButton = 6
        If Not IsNothing(RedControl) Then
            If mvarIsCounting = False Then
                Dim X As Int32
                Dim Y As Int32
                X = RedControl.Location.X
                Y = RedControl.Location.Y
                If X > 6 Then
                    RedControl.Location = New Point(X - 1, Y)
                End If
            End If
        End If
    End Sub
    Private Sub btnL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnL.MouseDown
        intWhichButton = 6
        MouseDownPress()
    End Sub
    Private Sub btnL_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnL.MouseUp
        intWhichButton = 6
        MouseUpPress()
    End Sub

    ''' <summary>
    ''' A single click moves the control right one pixel, with the same right-edge limit as the
    ''' timer.
    ''' </summary>
    Private Sub btnR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnR.Click
        intWhichButton = 7
        If Not IsNothing(RedControl) Then
            If mvarIsCounting = False Then
                Dim X As Int32
                Dim Y As Int32
                X = RedControl.Location.X
                Y = RedControl.Location.Y
                GetPanel3WidthHeight()
                If X < (Panel3Width - (RedControl.Width + 5)) Then
                    RedControl.Location = New Point(X + 1, Y)
                End If
            End If
        End If
    End Sub
    Private Sub btnR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnR.MouseDown
        intWhichButton = 7
        MouseDownPress()
    End Sub
    Private Sub btnR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnR.MouseUp
        intWhichButton = 7
        MouseUpPress()
    End Sub
#End Region

#Region "Width and Height Validation"
    ''' <summary>
    ''' The same digits-only and minimum-10 checks, applied to the edit width field. The nudge
    ''' buttons also rely on this field holding a number.
    ''' </summary>
    Private Sub txtEditWidth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEditWidth.Validated
        If Regex.IsMatch(txtEditWidth.Text, "^\d+$") = True Then
            ErrorProvider1.SetError(txtEditWidth, vbNullString)
            If CInt(txtEditWidth.Text) < 10 Then
                ErrorProvider1.SetError(txtEditWidth, "Value must be bigger than 9!")
                txtEditWidth.SelectionStart = 0
                txtEditWidth.SelectionLength = txtEditWidth.Text.Length
                txtEditWidth.Focus()
                blnFieldError = True
            Else
                blnFieldError = False
            End If
        Else
            ErrorProvider1.SetError(txtEditWidth, "Only Digit's 0-9 allowed")
            txtEditWidth.SelectionStart = 0
            txtEditWidth.SelectionLength = txtEditWidth.Text.Length
            txtEditWidth.Focus()
            blnFieldError = True
        End If
    End Sub

    ''' <summary>
    ''' The same checks applied to the edit height field. Like the other size fields, it sets the
    ''' shared blnFieldError.
    ''' </summary>
    Private Sub txtEditHeight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEditHeight.Validated
        If Regex.IsMatch(txtEditHeight.Text, "^\d+$") = True Then
            ErrorProvider1.SetError(txtEditHeight, vbNullString)
            If CInt(txtEditHeight.Text) < 10 Then
                ErrorProvider1.SetError(txtEditHeight, "Value must be bigger than 9!")
                txtEditHeight.SelectionStart = 0
                txtEditHeight.SelectionLength = txtEditHeight.Text.Length
                txtEditHeight.Focus()
                blnFieldError = True
            Else
                blnFieldError = False
            End If
        Else
            ErrorProvider1.SetError(txtEditHeight, "Only Digit's 0-9 allowed")
            txtEditHeight.SelectionStart = 0
            txtEditHeight.SelectionLength = txtEditHeight.Text.Length
            txtEditHeight.Focus()
            blnFieldError = True
        End If
    End Sub
#End Region

#Region "Unlock a single Control"
    ''' <summary>
    ''' Steps through each disabled control on Panel3 in collection order. Each one is coloured blue
    ''' and the user is asked to confirm it.
    ''' </summary>
    Private Sub btnUnlockOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnlockOne.Click, mnuUnlockSglControl.Click
        Dim intAnswer As DialogResult
        Dim objControl As Control
        Dim clrOrigColor As System.Drawing.Color
        clrOrigColor = Me.BackColor
        ' Only direct children of Panel3 are visited. Enabled controls are skipped without a
        ' prompt.
        For Each objControl In Panel3.Controls
            If objControl.Enabled = False Then
                objControl.BackColor = Color.Blue
                intAnswer = MessageBox.Show("Is the blue Control the one you want to unlock?" & vbCrLf & "(Keep in mind the blue Control could be behind" & vbCrLf & "this Message Box)", "Unlock Control", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                ' Yes unlocks this control and stops, so at most one control is unlocked per run.
                If intAnswer = DialogResult.Yes Then
                    objControl.Enabled = True
                    ' Colours are restored to the form's background, not to the control's earlier
                    ' colour.
                    objControl.BackColor = clrOrigColor
                    Exit For
                ElseIf intAnswer = DialogResult.No Then
                    objControl.BackColor = clrOrigColor
                Else 'intAnswer=DialogResult.Cancel
                    objControl.BackColor = clrOrigColor
                    Exit Sub
                End If
            End If
        Next
        ' Re-evaluates whether any disabled control remains, which decides whether the unlock
        ' commands stay enabled.
        SetRightClickMenu()
    End Sub
#End Region

#Region "mnuDefault (delete registrys)"
    ''' <summary>
    ''' Removes every saved setting under the application's key and sets blnDefaultSetting. The
    ''' notice is shown before the deletion is tried.
    ''' </summary>
    Private Sub mnuDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDefault.Click
        MessageBox.Show("You must close the application" & vbCrLf & "for the changes to take affect!", "Reset Form Layout", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Try
            ' Any exception from the deletion is swallowed, and blnDefaultSetting then stays
            ' unchanged.
            DeleteSetting("WelsaTor")
            blnDefaultSetting = True
        Catch
            'do nothing
        End Try
    End Sub
#End Region

#Region "mnu All Deselect"
    Private Sub mnuDeSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeSelect.Click
        DeSelectRedControl()
    End Sub
    ''' <summary>
    ''' Restores the form's background colour on the first Panel3 child whose colour equals
    ''' Color.Red, then returns to the first tab.
    ''' </summary>
    Private Sub DeSelectRedControl()
        Dim objControl As Control
        Dim clrOrigColor As System.Drawing.Color
        clrOrigColor = Me.BackColor
        For Each objControl In Panel3.Controls
            ' Stops at the first match, so at most one control is un-highlighted per call.
            If objControl.BackColor.Equals(Color.Red) Then
                objControl.BackColor = clrOrigColor
                Exit For
            End If
        Next
        tbControl.SelectedIndex = 0
    End Sub
#End Region

#Region "mnuRegisterProduct_Click"
    ''' <summary>
    ''' After the modal registration dialog closes, the configuration is read again and the two
    ''' registration menu items follow its flags.
    ''' </summary>
    Private Sub mnuRegisterProduct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRegisterProduct.Click
        Dim Register As New frmRegisterProduct
        Register.ShowDialog()
        Try
            Cryptone.ReadConfigFile()
            mnuRegister.Enabled = Cryptone.blnMnuRegister
            mnuRegisterProduct.Enabled = Cryptone.blnMnuRegisterProduct
        Catch
            ' The VB Err object carries the caught exception's number and description for this
            ' message.
            MsgBox("Error number " & Err.Number & ", " & vbCrLf & "Cause: " & Err.Description, MsgBoxStyle.Critical, "ERROR" & " mnuRegisterProduct_Click")
        End Try
    End Sub
#End Region

#Region "Splash Form"
    ''' <summary>
    ''' The registration check runs only on the first Paint.
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Static keeps the counter between calls. It starts at -1, so it is 0 only on the first
        ' Paint and rises on every later one.
        Static sscounter As Integer = -1
        sscounter = sscounter + 1
        If sscounter = 0 Then
            ' An unregistered copy shows the splash form modally before anything else is used.
            If Cryptone.blnIsRegistered = False Then
                Dim frmSplash As New frmSplash
                frmSplash.ShowDialog()
                ' At a save count of 5 or more, both save buttons are disabled and the
                ' current-location menu item is hidden for this session.
                If Cryptone.intNumberOfTimesSaved >= 5 Then
                    Me.btnSave.Enabled = False
                    Me.btnSaveLayout.Enabled = False
                    mnuCurLoc.Visible = False
                End If
            End If
        End If
    End Sub
#End Region

#Region "Help Form"
    ''' <summary>
    ''' Opens the help form modally, and control returns here once it closes.
    ''' </summary>
    Private Sub mnuHelpHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        Dim frmHelp As New frmHelp
        frmHelp.ShowDialog()
    End Sub
#End Region

#Region "Right mouse menu"
    ''' <summary>
    ''' The unlock commands depend only on whether any Panel3 control is disabled. Deselect, lock
    ''' and delete depend only on whether a control is selected.
    ''' </summary>
    Private Sub SetRightClickMenu()
        If Not IsNothing(RedControl) Then
            ' Evaluated the same way in both branches, so a disabled control can be unlocked even
            ' with nothing selected.
            If ControlDisabled() = True Then
                btnUnlockOne.Enabled = True
                mnuUnlockSglControl.Enabled = True
            Else
                btnUnlockOne.Enabled = False
                mnuUnlockSglControl.Enabled = False
            End If
            mnuDeSelect.Enabled = True
            mnuLockControl.Enabled = True
            mnuDeleteControl.Enabled = True
        Else 'if there is no RedControl
            If ControlDisabled() = True Then
                btnUnlockOne.Enabled = True
                mnuUnlockSglControl.Enabled = True
            Else
                btnUnlockOne.Enabled = False
                mnuUnlockSglControl.Enabled = False
            End If
            mnuDeSelect.Enabled = False
            mnuLockControl.Enabled = False
            mnuDeleteControl.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns True at the first disabled direct child of Panel3. When none is found the loop ends,
    ''' and the function returns Boolean's default, False, which also covers an empty panel.
    ''' </summary>
    Private Function ControlDisabled() As Boolean
        Dim objControl As Control
        For Each objControl In Panel3.Controls
            If objControl.Enabled = False Then
                Return True
            End If
        Next
    End Function
#End Region

End Class
