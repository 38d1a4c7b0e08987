Imports System.Collections.Generic
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain as a user would: starts it as Sub Main does, pumps its messages, raises mouse
''' events on its controls, and answers the modal windows a step opens, in the order they open,
''' from a timer that ticks inside their modal loops.
''' </summary>
Friend Module Ui
    ''' <summary>
    ''' A new frmMain on a fresh, unregistered config file in the temp folder; the notice shown on
    ''' the first paint is answered. savesUsed writes the config file first with that trial count.
    ''' </summary>
    Public Function Start(Optional ByVal savesUsed As Integer = -1, Optional ByVal keepSettings As Boolean = False) As frmMain
        If Not keepSettings Then
            Try
                DeleteSetting("WelsaTor")
            Catch
            End Try
        End If
        Cryptone.ConfigFile = TempFile(".cfg")
        If savesUsed >= 0 Then
            Cryptone.blnIsRegistered = False
            Cryptone.blnMnuRegister = True
            Cryptone.blnMnuRegisterProduct = False
            Cryptone.strUserName = "Unregistered"
            Cryptone.strRegisterKey = "Unregistered"
            Cryptone.strActivationKey = "Unregistered"
            Cryptone.intNumberOfTimesSaved = savesUsed
            Cryptone.WriteConfigFile()
        End If
        Dim f As New frmMain
        Answer(Sub() f.Show(), Click("OK"))
        Return f
    End Function

    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Runs step and gives the top modal window to the next answer each time another one comes on
    ''' top, so a window is answered again when a message it opened has closed. Returns the text of
    ''' each window answered. A window still open after 10 seconds is closed, and the test fails.
    ''' </summary>
    Public Function Answer(ByVal [step] As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim last As Form = Nothing
        Dim giveUp As Date = Now.AddSeconds(10)
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                 If top Is Nothing Then Return
                                 If Now > giveUp Then
                                     top.Close()
                                 ElseIf top IsNot last AndAlso texts.Count < answers.Length Then
                                     last = top
                                     texts.Add(AllText(top))
                                     answers(texts.Count - 1)(top)
                                 End If
                             End Sub
        tmr.Start()
        Try
            [step]()
            Do While texts.Count < answers.Length AndAlso Now < giveUp
                Pump(50)
            Loop
            Pump()
        Finally
            tmr.Stop()
        End Try
        Assert.Equal(answers.Length, texts.Count)
        Return texts
    End Function

    Public Function AllText(ByVal c As Control) As String
        Dim s As String = c.Text
        ' Mono draws a MessageBox's message itself and keeps it in this field.
        Dim message As FieldInfo = c.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If message IsNot Nothing Then s &= " | " & CStr(message.GetValue(c))
        For Each child As Control In c.Controls
            s &= " | " & AllText(child)
        Next
        Return s
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, Optional ByVal text As String = Nothing) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso (text Is Nothing OrElse c.Text.Replace("&", "") = text) Then Return DirectCast(c, T)
            Dim inner As T = Find(Of T)(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks the button from the message loop, so a window it opens is answered too.</summary>
    Public Function Click(ByVal button As String) As Action(Of Form)
        Return Sub(f) f.BeginInvoke(New Action(AddressOf Find(Of Button)(f, button).PerformClick))
    End Function

    ''' <summary>Types into the window's text box (an InputBox, a registration form), then clicks.</summary>
    Public Function Type(ByVal text As String, ByVal button As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of TextBox)(f).Text = text
                   Click(button)(f)
               End Sub
    End Function

    ''' <summary>Enters a full path as the file name of a file dialog, then clicks Save or Open.</summary>
    Public Function FileName(ByVal path As String, ByVal button As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       If TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                   Next
                   Click(button)(f)
               End Sub
    End Function

    Public Function TempFile(ByVal extension As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "WelsaTor.Tests." & Guid.NewGuid.ToString("N") & extension)
    End Function

    ''' <summary>Raises a control's event the way Windows Forms does, through its On... method.</summary>
    Public Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Public Function Mouse(ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(button, 1, x, y, 0)
    End Function

    ''' <summary>A left click on a placed control, as the user selects it.</summary>
    Public Sub SelectControl(ByVal c As Control)
        Raise(c, "OnMouseDown", Mouse(MouseButtons.Left, 2, 2))
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Adds a control from the New Control tab and returns it.</summary>
    Public Function Add(ByVal f As frmMain, ByVal kind As String, ByVal text As String, Optional ByVal width As String = Nothing, Optional ByVal height As String = Nothing) As Control
        Dim before As Control() = f.Panel3.Controls.Cast(Of Control).ToArray()
        f.tbControl.SelectedIndex = 0
        f.cboCtrlPropName.SelectedItem = kind
        f.txtCtrlPropText.Text = text
        If width IsNot Nothing Then f.txtCtrlPropWidth.Text = width
        If height IsNot Nothing Then f.txtCtrlPropHeight.Text = height
        f.btnAddNew.PerformClick()
        Return f.Panel3.Controls.Cast(Of Control).FirstOrDefault(Function(c) Not before.Contains(c))
    End Function

    Public Function PrivateField(ByVal f As frmMain, ByVal name As String) As Object
        Return GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function
End Module
