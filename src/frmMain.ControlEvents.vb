' Runs the main form's load step and the mouse handling for the controls placed in Panel3. At load
' the form makes sure the encrypted config file exists and reads it to enable or disable the
' registration menus. It then sizes Panel1, fills cboCtrlPropName with the control types and
' builds the right-click menu. MouseDownHandler, ClickHandler and MouseMoveHandler take any
' control as sender but do their per-type work only for a direct child of Panel3. MouseDownHandler
' stores the pressed button in blnRightClick, and ClickHandler reads that flag, so a press has to
' be handled before its click. ClickHandler marks the clicked control and loads its values into
' the edit boxes, while choosing a type in cboCtrlPropName fills the new-control boxes through
' SetNewControlDefaults.
#Region " Imports "

Imports System.IO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Contexts
Imports System.Runtime.Remoting.Lifetime
Imports System.Reflection.CallingConventions
Imports System.Data.OleDb
Imports Selvavo.Custom.Utilities
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.ServiceProcess

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both branches end with the same ReadConfigFile call and menu assignments, so a freshly
    ''' written file is read back exactly like an existing one. Any exception in the file work is
    ''' shown in a message box, and loading then goes on with the layout and combo filling below.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aTextFileOut As TextFileOut
        ' strNewFile starts as Nothing, and Nothing joined with a string gives just that string,
        ' so the first += yields "False" followed by a new line.
        Dim strNewFile As String

        Try
            If Not File.Exists(Cryptone.ConfigFile) Then
                aTextFileOut = New TextFileOut
                ' The default content is seven lines in a fixed order, with no new line after the
                ' last: "False", "True", "False", three "Unregistered" lines, then "0".
                strNewFile += "False" & vbNewLine
                strNewFile += "True" & vbNewLine
                strNewFile += "False" & vbNewLine
                strNewFile += "Unregistered" & vbNewLine
                strNewFile += "Unregistered" & vbNewLine
                strNewFile += "Unregistered" & vbNewLine
                strNewFile += "0"

                ' Encrypt the data that are to be put into file
                strNewFile = Cryptone.Crypting(strNewFile, Cryptone.strSeedKey, True)
                aTextFileOut.Text = strNewFile
                aTextFileOut.OverWrite = True
                ' The file is written before ReadConfigFile runs, so the read on the next step
                ' finds the newly created file in place.
                aTextFileOut.TextFileOutDirect(Cryptone.ConfigFile)

                Cryptone.ReadConfigFile()
                ' These Cryptone flags are read only after ReadConfigFile has run, because the
                ' menu states come from that call.
                mnuRegister.Enabled = Cryptone.blnMnuRegister
                mnuRegisterProduct.Enabled = Cryptone.blnMnuRegisterProduct
            Else
                ' If ReadConfigFile throws, the two assignments after it are skipped and both menu
                ' items keep the Enabled state they already had.
                Cryptone.ReadConfigFile()
                mnuRegister.Enabled = Cryptone.blnMnuRegister
                mnuRegisterProduct.Enabled = Cryptone.blnMnuRegisterProduct
            End If
        Catch
            ' In an unnamed Catch the VB Err object holds the caught exception, which supplies
            ' Err.Number and Err.Description for the message.
            MsgBox("The following error occured:" & vbNewLine & "Error number " & Err.Number & ", " & vbNewLine & "Cause: " & Err.Description, MsgBoxStyle.Critical, "ERROR")
        End Try

        ' Panel1 takes the form width minus tbControl's width and a 40-pixel margin. For example,
        ' a form 1000 wide with tbControl 300 wide gives Panel1 a width of 660. The height is the
        ' form height minus 60, and both sizes are taken only once, at load time.
        Panel1.Width = Me.Width - (tbControl.Width + 40)
        Panel1.Height = Me.Height - 60

        ' The order of these items must match SetNewControlDefaults. SelectedIndex 0 to 9 picks
        ' the Case with the same number there, so any item inserted or moved here must be moved in
        ' those cases too.
        cboCtrlPropName.Items.Add("Box")
        cboCtrlPropName.Items.Add("Button")
        cboCtrlPropName.Items.Add("Check")
        cboCtrlPropName.Items.Add("Combo")
        cboCtrlPropName.Items.Add("List")
        ' "Note" is the word used for Label controls and "Radio" for PanelNew, the same words
        ' ClickHandler writes into lblCtrlName.
        cboCtrlPropName.Items.Add("Note")
        cboCtrlPropName.Items.Add("Radio")
        cboCtrlPropName.Items.Add("Double")
        cboCtrlPropName.Items.Add("Integer")
        cboCtrlPropName.Items.Add("String")

        ' SetRightClickMenu is also called on every right press in MouseDownHandler.
        Call GetRegistry()
        Call SetRightClickMenu()
    End Sub

    ''' <summary>
    ''' Only the left and right buttons change blnRightClick, so a middle press leaves the flag as
    ''' the last left or right press set it.
    ''' </summary>
    Public Sub MouseDownHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        With e
            Select Case .Button
                Case Windows.Forms.MouseButtons.Left
                    ' A left press clears the flag so that the click which follows is handled by
                    ' ClickHandler.
                    blnRightClick = False
                Case Windows.Forms.MouseButtons.Right
                    Call SetRightClickMenu()
                    ' The menu is rebuilt before the flag is set. If a Click follows this right
                    ' press, ClickHandler returns at its first line, so opening the menu does not
                    ' also select the control.
                    blnRightClick = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The steps run in this order: restore the old RedControl, run ColorDefault, call EditControl,
    ''' store the sender in CurrentObject, then copy the sender's values into the edit boxes and
    ''' switch tabs. The steps before the Panel3 loop, and the tab switch after it, happen even when
    ''' the sender is not a direct child of Panel3.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim aCtrl As Control
        Dim aControl As Control
        Dim intCount As Integer
        Dim intTotal As Integer

        If blnRightClick = True Then Exit Sub

        ' When RedControl returns a control, it is enabled again before ColorDefault runs.
        If Not IsNothing(RedControl()) Then RedControl.Enabled = True
        Call ColorDefault()

        ' EditControl receives the runtime class name, such as "ComboBox" or "PanelNew", not the
        ' short word shown in lblCtrlName.
        Call EditControl(sender.GetType.Name)
        CurrentObject = sender

        ' The box is cleared first because the ComboBox, ListBox and PanelNew cases append with
        ' &=. Without this, they would add to the text left by the previously clicked control.
        txtEditText.Text = String.Empty
        ' Panel3.Controls holds only direct children, so a control nested inside a GroupBox or
        ' PanelNew never matches here.
        For Each aCtrl In Panel3.Controls
            If aCtrl Is sender Then
                ' Matching is done on the exact class name, so a subclass of any listed type falls
                ' through every case and fills no edit box.
                Select Case sender.GetType.Name
                    Case "GroupBox"
                        With DirectCast(sender, GroupBox)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditText.Text = .Text
                            ' Width and Height are Integers, and assigning them to Text converts
                            ' them to their decimal strings.
                            txtEditWidth.Text = .Width
                            txtEditHeight.Text = .Height
                            lblCtrlName.Text = "Box"
                        End With
                    Case "Button"
                        With DirectCast(sender, Button)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditText.Text = .Text
                            txtEditWidth.Text = .Width
                            lblCtrlName.Text = "Button"
                        End With
                    ' For CheckBox and Label only the text is copied, so txtEditWidth and
                    ' txtEditHeight are not written in these cases.
                    Case "CheckBox"
                        With DirectCast(sender, CheckBox)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditText.Text = .Text
                            lblCtrlName.Text = "Check"
                        End With
                    Case "ComboBox"
                        With DirectCast(sender, ComboBox)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            ' Items are joined with a new line between them but not after the
                            ' last. With items A, B and C, indexes 0 and 1 satisfy <= 1 and add
                            ' "A" and "B" each with a new line, then index 2 adds "C". With no
                            ' items the loop does not run and the box stays empty.
                            For intCount = 0 To .Items.Count - 1
                                If intCount <= (.Items.Count - 2) Then
                                    txtEditText.Text &= .Items.Item(intCount) & vbNewLine
                                Else
                                    txtEditText.Text &= .Items.Item(intCount)
                                End If
                            Next
                            txtEditWidth.Text = .Width
                            lblCtrlName.Text = "Combo"
                        End With
                    Case "ListBox"
                        With DirectCast(sender, ListBox)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            ' The same joining rule applies as for ComboBox, but the ListBox case
                            ' also copies the height, while the ComboBox case copies only the
                            ' width.
                            For intCount = 0 To .Items.Count - 1
                                If intCount <= (.Items.Count - 2) Then
                                    txtEditText.Text &= .Items.Item(intCount) & vbNewLine
                                Else
                                    txtEditText.Text &= .Items.Item(intCount)
                                End If
                            Next
                            txtEditWidth.Text = .Width
                            txtEditHeight.Text = .Height
                            lblCtrlName.Text = "List"
                        End With
                    Case "Label"
                        With DirectCast(sender, Label)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditText.Text = .Text
                            lblCtrlName.Text = "Note"
                        End With
                    Case "TextBoxDouble"
                        With DirectCast(sender, TextBoxDouble)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditWidth.Text = .Width
                            txtEditText.Text = .Text
                            lblCtrlName.Text = "Double"
                        End With
                    Case "TextBoxInteger"
                        With DirectCast(sender, TextBoxInteger)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditWidth.Text = .Width
                            txtEditText.Text = .Text
                            lblCtrlName.Text = "Integer"
                        End With
                    Case "TextBoxString"
                        With DirectCast(sender, TextBoxString)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            txtEditWidth.Text = .Width
                            txtEditText.Text = .Text
                            lblCtrlName.Text = "String"
                        End With
                    Case "PanelNew"
                        With DirectCast(sender, PanelNew)
                            .BackColor = Color.Red
                            .BringToFront()
                            .Focus()
                            ' aCtrl is the same object as the sender here, and intCount counts
                            ' from 1. The k-th of n child controls gets a new line when k <= n -
                            ' 1, so three radio children with texts a, b and c give the text "a",
                            ' "b" and "c" on three lines.
                            intCount = 0
                            intTotal = DirectCast(aCtrl, PanelNew).Controls.Count

                            For Each aControl In DirectCast(aCtrl, PanelNew).Controls
                                intCount += 1
                                If intCount <= (intTotal - 1) Then
                                    txtEditText.Text &= aControl.Text & vbNewLine
                                Else
                                    txtEditText.Text &= aControl.Text
                                End If
                            Next
                            lblCtrlName.Text = "Radio"
                        End With
                End Select
            End If
        Next
        ' The switch to tab index 1 happens after the edit boxes are filled, and it also happens
        ' when the sender was not found in Panel3.
        tbControl.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' The handler acts only on an enabled direct child of Panel3. It sets the drop hint as that
    ''' control's tooltip when a different control is currently returned by RedControl. When
    ''' mnuControlLocationCheck is checked, it also writes the control's position into
    ''' mnuControlLocation.
    ''' </summary>
    Public Sub MouseMoveHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim aCtrl As Control
        Dim strTempMsg As String
        Dim strMsgText As String

        ' Both the tooltip and the location readout sit behind this check, so with tooltips turned
        ' off the location text is not updated, even when mnuControlLocationCheck is checked.
        If mnuToolTipToggle.Checked = False Then Exit Sub

        strTempMsg = "In order to drop the new control here, you must" & vbNewLine
        strTempMsg += "select this control first and LOCK it"

        For Each aCtrl In Panel3.Controls
            If aCtrl Is sender Then
                strMsgText = sender.GetType.Name
                Select Case strMsgText
                    Case "GroupBox"
                        With DirectCast(sender, GroupBox)
                            If .Enabled = True Then
                                ' The tooltip is set only while another control is returned by
                                ' RedControl. Nothing here removes it afterwards, so it stays
                                ' attached to this control.
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, GroupBox) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, GroupBox), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    ' The Y shown is Top minus 18, so a control with Top = 50
                                    ' reads "Y = 32", while X is Left unchanged.
                                    mnuControlLocation.Text = "Box Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "Button"
                        With DirectCast(sender, Button)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, Button) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, Button), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Button Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "CheckBox"
                        With DirectCast(sender, CheckBox)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, CheckBox) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, CheckBox), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Check Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "ComboBox"
                        With DirectCast(sender, ComboBox)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, ComboBox) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, ComboBox), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Combo Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "ListBox"
                        With DirectCast(sender, ListBox)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, ListBox) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, ListBox), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "List Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "Label"
                        With DirectCast(sender, Label)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, Label) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, Label), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Note Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "TextBoxDouble"
                        With DirectCast(sender, TextBoxDouble)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, TextBoxDouble) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, TextBoxDouble), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Double Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "TextBoxInteger"
                        With DirectCast(sender, TextBoxInteger)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, TextBoxInteger) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, TextBoxInteger), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Integer Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    Case "TextBoxString"
                        With DirectCast(sender, TextBoxString)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, TextBoxString) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, TextBoxString), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "String Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                    ' PanelNew is reported under the word "Radio", which matches its entry in
                    ' cboCtrlPropName.
                    Case "PanelNew"
                        With DirectCast(sender, PanelNew)
                            If .Enabled = True Then
                                If Not IsNothing(RedControl()) AndAlso RedControl IsNot DirectCast(sender, PanelNew) Then
                                    ToolTipNewControl.SetToolTip(DirectCast(sender, PanelNew), strTempMsg)
                                End If
                                If mnuControlLocationCheck.Checked = True Then
                                    mnuControlLocation.Text = "Radio Control Location: X = " & .Left & ", Y = " & (.Top - 18)
                                End If
                            End If
                        End With
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' The argument is the index from cboCtrlPropName. Any value outside 0 to 9, such as -1,
    ''' matches no case, so only the select-all and focus steps at the end run. Combo, List and
    ''' Radio get a 60-high multiline text box with a vertical scroll bar, and every other type gets
    ''' a 20-high single line.
    ''' </summary>
    Private Sub SetNewControlDefaults(ByVal intNumber As Short)
        Select Case intNumber
            Case 0
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                txtCtrlPropText.Text = "Box"
                ' Integer literals assigned to Text become the strings "200" and "100".
                txtCtrlPropWidth.Text = 200
                txtCtrlPropHeight.Text = 100
                txtCtrlPropWidth.Enabled = True
                txtCtrlPropHeight.Enabled = True
            Case 1
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                txtCtrlPropText.Text = "Button"
                txtCtrlPropWidth.Text = 60
                txtCtrlPropWidth.Enabled = True
                txtCtrlPropHeight.Enabled = False
            ' Check, Note and Radio write no width or height text. Both boxes are disabled and
            ' keep whatever values the previous type left in them.
            Case 2
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                txtCtrlPropText.Text = "Check"
                txtCtrlPropWidth.Enabled = False
                txtCtrlPropHeight.Enabled = False
            Case 3
                txtCtrlPropText.Multiline = True
                txtCtrlPropText.ScrollBars = ScrollBars.Vertical
                txtCtrlPropText.Height = 60
                txtCtrlPropText.Text = "Combo"
                txtCtrlPropWidth.Text = 100
                txtCtrlPropHeight.Text = 100
                txtCtrlPropWidth.Enabled = True
                ' Combo fills in a height of 100 but disables the height box, so only the width
                ' can be edited.
                txtCtrlPropHeight.Enabled = False
            Case 4
                txtCtrlPropText.Multiline = True
                txtCtrlPropText.ScrollBars = ScrollBars.Vertical
                txtCtrlPropText.Height = 60
                txtCtrlPropText.Text = "List"
                txtCtrlPropWidth.Text = 100
                txtCtrlPropHeight.Text = 100
                txtCtrlPropWidth.Enabled = True
                txtCtrlPropHeight.Enabled = True
            Case 5
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                txtCtrlPropText.Text = "Note"
                txtCtrlPropWidth.Enabled = False
                txtCtrlPropHeight.Enabled = False
            Case 6
                txtCtrlPropText.Multiline = True
                txtCtrlPropText.ScrollBars = ScrollBars.Vertical
                txtCtrlPropText.Height = 60
                txtCtrlPropText.Text = "Radio"
                txtCtrlPropWidth.Enabled = False
                txtCtrlPropHeight.Enabled = False
            Case 7
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                ' Double and Integer start with "0" as their text, while String starts with its
                ' own name.
                txtCtrlPropText.Text = "0"
                txtCtrlPropWidth.Text = 60
                txtCtrlPropWidth.Enabled = True
                txtCtrlPropHeight.Enabled = False
            Case 8
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                txtCtrlPropText.Text = "0"
                txtCtrlPropWidth.Text = 60
                txtCtrlPropWidth.Enabled = True
                txtCtrlPropHeight.Enabled = False
            Case 9
                txtCtrlPropText.Multiline = False
                txtCtrlPropText.ScrollBars = ScrollBars.None
                txtCtrlPropText.Height = 20
                txtCtrlPropText.Text = "String"
                txtCtrlPropWidth.Text = 60
                txtCtrlPropWidth.Enabled = True
                txtCtrlPropHeight.Enabled = False
        End Select
        ' The whole default text is selected and the box is focused, so typing replaces the
        ' default instead of appending to it.
        txtCtrlPropText.SelectionStart = 0
        txtCtrlPropText.SelectionLength = txtCtrlPropText.Text.Length
        txtCtrlPropText.Focus()
    End Sub

    Private Sub cboCtrlPropName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCtrlPropName.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and CShort keeps that as -1, which
        ' SetNewControlDefaults matches to no case.
        Call SetNewControlDefaults(CShort(cboCtrlPropName.SelectedIndex))
    End Sub

End Class
