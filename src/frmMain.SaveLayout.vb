' Writes the current design-panel layout as line-based text and hands it to a TextFileOut object.
' The fixed order is: Panel1 width and height, the two splitter positions, the title, then one
' block per recognised child of Panel3. Sections and blocks are separated by lines of "*****".
' With Option Strict Off, the list items can be joined as text without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Imports Microsoft.Win32
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnSaveLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveLayout.Click, btnSaveLayout.Click
        Dim ctl As Control
        ' TextFileOut receives the finished text only at the end. Everything before that builds
        ' strWork in memory.
        Dim objFile As New TextFileOut
        Dim cnt As Integer
        Dim i As Integer
        Dim strClass, strWork As String

        ' Starts empty because every later step appends to this string.
        strWork = ""

        'パネルの幅・高さ
        strWork += Panel1.Width.ToString + vbCrLf
        strWork += Panel1.Height.ToString + vbCrLf

        'セパレート横幅
        strWork += "*****" + vbCrLf
        ' Splitter1 and Splitter2 are written in this order, one per line.
        strWork += Splitter1.SplitPosition.ToString + vbCrLf
        strWork += Splitter2.SplitPosition.ToString + vbCrLf

        'タイトル
        strWork += "*****" + vbCrLf
        ' The title text goes out raw on one line, so a title containing a line break would span
        ' more than one line.
        strWork += lblTitle.Text + vbCrLf

        strWork += "*****" + vbCrLf

        ' Only direct children of Panel3 are visited. Controls nested inside them are not visited,
        ' except the PanelNew case below.
        For Each ctl In Panel3.Controls
            strClass = ctl.Name
            ' The branch is chosen by the control's Name, not its runtime type. A control whose
            ' Name matches none of these strings adds nothing to the output.
            Select Case strClass
                ' Each kind writes its own field set. GroupBox writes Text, X, Y, width and
                ' height. Button and the three TextBox kinds drop height. CheckBox and Label keep
                ' only Text, X and Y.
                Case Is = "GroupBox"
                    strWork += "GroupBox" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += ctl.Height.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "Button"
                    strWork += "Button" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "CheckBox"
                    strWork += "CheckBox" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "ComboBox"
                    strWork += "ComboBox" + vbCrLf
                    ' The items are joined with "##" on one line, so items A, B and C become
                    ' "A##B##C".
                    For i = 0 To CType(ctl, ComboBox).Items.Count - 1
                        strWork = strWork & (CType(ctl, ComboBox).Items(i) & "##")
                    Next
                    ' The trailing "##" is cut only when at least one item was written. An empty
                    ' combo gives an empty line instead of a cut into the earlier text.
                    If CType(ctl, ComboBox).Items.Count > 0 Then strWork = strWork.Substring(0, strWork.Length - 2)
                    strWork += vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "ListBox"
                    strWork += "ListBox" + vbCrLf
                    ' The same "##" join as the ComboBox case, but ListBox also records its
                    ' height.
                    For i = 0 To CType(ctl, ListBox).Items.Count - 1
                        strWork = strWork & (CType(ctl, ListBox).Items(i) & "##")
                    Next
                    If CType(ctl, ListBox).Items.Count > 0 Then strWork = strWork.Substring(0, strWork.Length - 2)
                    strWork += vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += ctl.Height.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "Label"
                    strWork += "Label" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "TextBoxDouble"
                    strWork += "TextBoxDouble" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "TextBoxInteger"
                    strWork += "TextBoxInteger" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "TextBoxString"
                    strWork += "TextBoxString" + vbCrLf
                    strWork += ctl.Text + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += "*****" + vbCrLf
                Case Is = "PanelNew"
                    strWork += "PanelNew" + vbCrLf
                    strWork += ctl.Location.X.ToString + vbCrLf
                    strWork += ctl.Location.Y.ToString + vbCrLf
                    strWork += ctl.Width.ToString + vbCrLf
                    strWork += ctl.Height.ToString + vbCrLf
                    i = 0
                    cnt = ctl.Controls.Count
                    ' The Text of each child control of this panel is joined with "##" in Controls
                    ' order. The children's positions are not recorded.
                    For Each ctlW As Control In ctl.Controls
                        strWork += ctlW.Text + "##"
                    Next
                    ' cnt guards the trim in the same way as the item lists, so a panel with no
                    ' children leaves its text untouched.
                    If cnt > 0 Then strWork = strWork.Substring(0, strWork.Length - 2)
                    strWork += vbCrLf
                    strWork += "*****" + vbCrLf
            End Select
        Next

        ' Nine characters are removed: the final "*****" and its CRLF (seven), plus the CRLF of
        ' the line before it. The text therefore ends on the last data line. The header always
        ' adds several separators, so the string is long enough for this cut.
        strWork = strWork.Substring(0, strWork.Length - 9)

        objFile.Text = strWork

        ' OverWrite is set to False and Text is set before CreateTextFile is called with 1.
        objFile.OverWrite = False
        objFile.CreateTextFile(1)

    End Sub

End Class
