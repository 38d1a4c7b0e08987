''' <summary>One test for each job of the program (J1 to J21), through frmMain as Sub Main starts it.</summary>
Public Class JobTests

    <Fact>
    Public Sub J01_StartWritesTheTrialConfigAndShowsTheNotice()
        Cryptone.ConfigFile = TempFile(".cfg")
        Dim f As New frmMain
        Dim notice = Answer(Sub() f.Show(), Click("OK"))
        Using f
            Assert.Contains("unregistered", notice(0))
            Assert.True(IO.File.Exists(Cryptone.ConfigFile))
            Assert.False(Cryptone.blnIsRegistered)
            Assert.Equal(0, Cryptone.intNumberOfTimesSaved)
            Assert.True(f.mnuRegister.Enabled)
            Assert.False(f.mnuRegisterProduct.Enabled)
            Assert.Equal(10, f.cboCtrlPropName.Items.Count)
            Assert.True(f.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub J02_AddPlacesEachKindWithItsTextItemsAndSize()
        Using f = Start()
            Dim box = Add(f, "Box", "Frame", "120", "80")
            Assert.IsType(Of GroupBox)(box)
            Assert.Equal({"Frame", "120", "80"}, {box.Text, box.Width.ToString, box.Height.ToString})
            Dim btn = Add(f, "Button", "Go", "70")
            Assert.Equal({"Go", "70", "20"}, {btn.Text, btn.Width.ToString, btn.Height.ToString})
            Assert.IsType(Of CheckBox)(Add(f, "Check", "Tick"))
            Dim cbo = DirectCast(Add(f, "Combo", "A" & vbCrLf & "B", "90"), ComboBox)
            Assert.Equal({"A", "B"}, cbo.Items.Cast(Of String))
            Assert.Equal(90, cbo.Width)
            Dim lst = DirectCast(Add(f, "List", "X" & vbCrLf & "Y" & vbCrLf & "Z", "80", "60"), ListBox)
            Assert.Equal({"X", "Y", "Z"}, lst.Items.Cast(Of String))
            Assert.Equal({80, 60}, {lst.Width, lst.Height})
            Assert.Equal("Hello", Add(f, "Note", "Hello").Text)
            ' Mono's TextBox ends the lines typed with Enter with vbLf alone.
            Dim radio = Add(f, "Radio", "R1" & vbLf & "R2")
            Assert.Equal({"R1", "R2"}, radio.Controls.Cast(Of RadioButton).Select(Function(r) r.Text))
            Assert.Equal("TextBoxDouble", Add(f, "Double", "1.5", "50").GetType.Name)
            Assert.Equal("42", Add(f, "Integer", "42", "50").Text)
            Assert.Equal("abc", Add(f, "String", "abc", "50").Text)
            Assert.Equal({"Combo"}, DirectCast(Add(f, "Combo", vbLf, "90"), ComboBox).Items.Cast(Of String))
            Assert.Equal(11, f.Panel3.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub J03_ClickSelectsAndDeselectClears()
        Using f = Start()
            Dim lst = Add(f, "List", "X" & vbCrLf & "Y", "80", "60")
            SelectControl(lst)
            Assert.Equal(Color.Red, lst.BackColor)
            Assert.Equal(1, f.tbControl.SelectedIndex)
            Assert.Equal({"List", "X" & vbCrLf & "Y", "80", "60"}, {f.lblCtrlName.Text, f.txtEditText.Text, f.txtEditWidth.Text, f.txtEditHeight.Text})
            Raise(f.Panel3, "OnMouseDown", Mouse(MouseButtons.Right, 5, 5))
            f.mnuDeSelect.PerformClick()
            Assert.NotEqual(Color.Red, lst.BackColor)
            Assert.Equal(0, f.tbControl.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub J04_EditChangesTextSizeAndRebuildsARadioGroup()
        Using f = Start()
            Dim btn = Add(f, "Button", "Go", "70")
            SelectControl(btn)
            f.txtEditText.Text = "Stop"
            f.txtEditWidth.Text = "90"
            f.btnEdit.PerformClick()
            Assert.Equal({"Stop", "90"}, {btn.Text, btn.Width.ToString})
            Assert.NotEqual(Color.Red, btn.BackColor)
            Dim radio = Add(f, "Radio", "R1" & vbCrLf & "R2")
            SelectControl(radio)
            f.txtEditText.Text = "One" & vbCrLf & "Two" & vbCrLf & "Three"
            f.btnEdit.PerformClick()
            Assert.Equal({"One", "Two", "Three"}, radio.Controls.Cast(Of RadioButton).Select(Function(r) r.Text))
            Assert.Equal(49, radio.Height)
            Dim cbo = DirectCast(Add(f, "Combo", "A" & vbLf & "B", "90"), ComboBox)
            SelectControl(cbo)
            f.txtEditText.Text = vbLf
            f.btnEdit.PerformClick()
            Assert.Equal({"ComboBox"}, cbo.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub J05_SizeButtonsStepOneRepeatWhenHeldAndStopAtTen()
        Using f = Start()
            Dim box = Add(f, "Box", "Frame", "12", "80")
            SelectControl(box)
            f.btnEditWidthBigger.PerformClick()
            Assert.Equal({13, 13}, {box.Width, CInt(f.txtEditWidth.Text)})
            For i As Integer = 1 To 5
                f.btnEditWidthSmall.PerformClick()
            Next
            Assert.Equal(10, box.Width)
            Raise(f.btnEditHeightBigger, "OnMouseDown", Mouse(MouseButtons.Left, 3, 3))
            Pump(1500)
            Raise(f.btnEditHeightBigger, "OnMouseUp", Mouse(MouseButtons.Left, 3, 3))
            Assert.InRange(box.Height, 84, 200)
            Assert.False(f.Timer1.Enabled)
            f.txtEditWidth.Text = "abc"
            f.btnEditWidthBigger.PerformClick()
            f.txtEditHeight.Text = ""
            Dim height = box.Height
            Raise(f.btnEditHeightSmall, "OnMouseDown", Mouse(MouseButtons.Left, 3, 3))
            Pump(600)
            Raise(f.btnEditHeightSmall, "OnMouseUp", Mouse(MouseButtons.Left, 3, 3))
            Assert.Equal({10, height}, {box.Width, box.Height})
        End Using
    End Sub

    <Fact>
    Public Sub J06_ArrowsMoveDynamicMoveFollowsTheMouseAndAClickDrops()
        Using f = Start()
            Dim btn = Add(f, "Button", "Go", "70")
            SelectControl(btn)
            Dim start As Point = btn.Location
            f.btnR.PerformClick()
            f.btnD.PerformClick()
            Assert.Equal(New Point(start.X + 1, start.Y + 1), btn.Location)
            f.btnL.PerformClick()
            f.btnU.PerformClick()
            Assert.Equal(start, btn.Location)
            Assert.True(f.mnuOptionsDynamicMove.Checked)
            Raise(f.Panel3, "OnMouseMove", Mouse(MouseButtons.None, 50, 60))
            Assert.Equal(New Point(50, 60), btn.Location)
            Raise(f.Panel3, "OnMouseDown", Mouse(MouseButtons.Left, 50, 60))
            Assert.True(btn.Enabled)
            Assert.NotEqual(Color.Red, btn.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub J07_LockLockAllUnlockAllAndUnlockOne()
        Using f = Start()
            Dim a = Add(f, "Button", "A", "70")
            Dim b = Add(f, "Note", "B")
            SelectControl(a)
            f.btnLock.PerformClick()
            Assert.False(a.Enabled)
            Assert.True(b.Enabled)
            f.btnLockAll.PerformClick()
            Assert.False(b.Enabled)
            f.btnUnlockAll.PerformClick()
            Assert.True(a.Enabled AndAlso b.Enabled)
            f.btnLockAll.PerformClick()
            Dim first As Control = f.Panel3.Controls(0)
            Answer(Sub() f.btnUnlockOne.PerformClick(), Click("No"), Click("Yes"))
            Assert.False(first.Enabled)
            Assert.True(f.Panel3.Controls(1).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub J08_InvisibleHidesAndAllVisibleShows()
        Using f = Start()
            Dim btn = Add(f, "Button", "Go", "70")
            SelectControl(btn)
            f.btnInVisible.PerformClick()
            Assert.False(btn.Visible)
            f.btnAllVisible.PerformClick()
            Assert.True(btn.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub J09_DeleteAsksThenRemoves()
        Using f = Start()
            Dim btn = Add(f, "Button", "Go", "70")
            SelectControl(btn)
            Answer(Sub() f.btnDelete.PerformClick(), Click("No"))
            Assert.Contains(btn, f.Panel3.Controls.Cast(Of Control))
            Answer(Sub() f.mnuDeleteControl.PerformClick(), Click("Yes"))
            Assert.Empty(f.Panel3.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub J10_TitleClickRenamesTheDialogAndBlankKeepsIt()
        Using f = Start()
            Answer(Sub() Raise(f.lblTitle, "OnClick", EventArgs.Empty), Type("Pick one", "OK"))
            Assert.Equal("Pick one", f.lblTitle.Text)
            Answer(Sub() Raise(f.lblTitle, "OnClick", EventArgs.Empty), Type("  ", "OK"))
            Assert.Equal("Pick one", f.lblTitle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub J11_SaveSelvavoWritesTheScriptAndCountsTheTrialSave()
        Using f = Start()
            Answer(Sub() f.mnuSelvavoOutput.PerformClick(), Type("1", "OK"))
            Dim btn = Add(f, "Button", "Go", "60")
            btn.Location = New Point(60, 44)
            Add(f, "Combo", "A" & vbCrLf & "B", "90")
            Add(f, "Radio", "R1" & vbCrLf & "R2")
            Dim path = TempFile(".selvavo")
            Dim shown = Answer(Sub() f.btnSave.PerformClick(), FileName(path, "Save"), Click("OK"), Click("OK"))
            Assert.Contains("You may save 4 more times", shown(2))
            Dim script = IO.File.ReadAllText(path)
            Assert.Contains("""Title"", , , 1, " & vbCrLf & "dBox = @error", script)
            Assert.Contains("dg_add_button dBox, ", script)
            Assert.Contains(", 2.00, 10.00, 10.00, ""Go""", script)
            Assert.Contains("$$ComboBox", script)
            Assert.Contains("$$Radio", script)
            Assert.Contains("[1] = ""R2""", script)
            Assert.Contains("dg_run_dialog dBox", script)
            Cryptone.intNumberOfTimesSaved = 0
            Cryptone.ReadConfigFile()
            Assert.Equal(1, Cryptone.intNumberOfTimesSaved)
            Answer(Sub() f.mnuSaveSELVAVO.PerformClick(), Click("Cancel"))
            Cryptone.ReadConfigFile()
            Assert.Equal(1, Cryptone.intNumberOfTimesSaved)
        End Using
    End Sub

    <Fact>
    Public Sub J12_SaveLayoutWritesPanelTitleAndOneRecordPerControl()
        Using f = Start()
            Dim btn = Add(f, "Button", "Go", "70")
            btn.Location = New Point(30, 40)
            Dim path = TempFile(".lay")
            Answer(Sub() f.btnSaveLayout.PerformClick(), FileName(path, "Save"))
            Dim expected = String.Join(vbCrLf, f.Panel1.Width, f.Panel1.Height, "*****", f.Splitter1.SplitPosition, f.Splitter2.SplitPosition, "*****", "Title", "*****", "Button", "Go", "30", "40", "70")
            Assert.Equal(expected, IO.File.ReadAllText(path))
            Dim lst = Add(f, "List", "X" & vbLf & "Y", "80", "60")
            lst.Location = New Point(20, 50)
            SelectControl(lst)
            f.txtEditText.Text = vbLf & vbLf
            f.btnEdit.PerformClick()
            path = TempFile(".lay")
            Answer(Sub() f.btnSaveLayout.PerformClick(), FileName(path, "Save"))
            Assert.Contains(String.Join(vbCrLf, "*****", "ListBox", "ListBox", "20", "50", "80", "60", "*****"), IO.File.ReadAllText(path))
        End Using
    End Sub

    <Fact>
    Public Sub J13_OpenRebuildsASavedLayoutAlike()
        Using f = Start()
            Add(f, "Box", "Frame", "120", "80")
            Add(f, "Button", "Go", "70")
            Add(f, "Check", "Tick")
            Add(f, "Combo", "A" & vbCrLf & "B", "90")
            Add(f, "List", "X" & vbCrLf & "Y", "80", "60")
            Add(f, "Note", "Hello")
            Add(f, "Radio", "R1" & vbCrLf & "R2")
            Add(f, "Double", "1.5", "50")
            Add(f, "Integer", "42", "50")
            Add(f, "String", "abc", "50")
            Answer(Sub() Raise(f.lblTitle, "OnClick", EventArgs.Empty), Type("Saved", "OK"))
            Dim path = TempFile(".lay")
            Answer(Sub() f.mnuSaveLayout.PerformClick(), FileName(path, "Save"))
            Dim saved = Describe(f)
            Answer(Sub() f.mnuFileNew.PerformClick(), Click("Yes"))
            f.lblTitle.Text = "Other"
            Answer(Sub() f.btnOpen.PerformClick(), FileName(path, "Open"), Click("Yes"))
            Assert.Equal("Saved", f.lblTitle.Text)
            Assert.Equal(saved, Describe(f))
        End Using
    End Sub

    Private Shared Function Describe(ByVal f As frmMain) As String
        Return String.Join(vbLf, f.Panel3.Controls.Cast(Of Control).Select(Function(c) String.Join(",", c.Name, c.Text, c.Bounds, AllText(c))))
    End Function

    <Fact>
    Public Sub J14_NewAsksThenClearsThePanel()
        Using f = Start()
            Add(f, "Button", "Go", "70")
            Answer(Sub() f.mnuFileNew.PerformClick(), Click("No"))
            Assert.Equal(1, f.Panel3.Controls.Count)
            Answer(Sub() f.mnuFileNew.PerformClick(), Click("Yes"))
            Assert.Empty(f.Panel3.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub J15_QuitAsksWhenThePanelHoldsControlsAndCloseSavesSettings()
        Dim f = Start()
        Add(f, "Button", "Go", "70")
        Answer(Sub() f.Close(), Click("No"))
        Answer(Sub() f.mnuFileExit.PerformClick(), Click("No"))
        Assert.False(f.IsDisposed)
        f.Width = 780
        Answer(Sub() f.btnClose.PerformClick(), Click("Yes"))
        Assert.True(f.IsDisposed)
        Assert.Equal("780", GetSetting("WelsaTor", "Form", "Width", ""))
    End Sub

    <Fact>
    Public Sub J16_OptionsToggleAndTheLockHintShowsOnHover()
        Using f = Start()
            f.mnuOptionsDynamicMove.PerformClick()
            Assert.False(f.mnuOptionsDynamicMove.Checked)
            Assert.Equal("Dynamic Move On", f.mnuDynamicMove.Text)
            Dim a = Add(f, "Button", "A", "70")
            Dim b = Add(f, "Note", "B")
            SelectControl(a)
            Raise(b, "OnMouseMove", Mouse(MouseButtons.None, 1, 1))
            Assert.Contains("LOCK it", f.ToolTipNewControl.GetToolTip(b))
            f.mnuToolTipToggle.PerformClick()
            Assert.False(f.ToolTipNewControl.Active)
        End Using
    End Sub

    <Fact>
    Public Sub J17_SettingsMenuDefaultLocationsAndOutput()
        Using f = Start()
            SaveSetting("WelsaTor", "Form", "Width", "800")
            Answer(Sub() f.mnuDefault.PerformClick(), Click("OK"))
            Assert.Equal("none", GetSetting("WelsaTor", "Form", "Width", "none"))
            Raise(f.Panel3, "OnMouseMove", Mouse(MouseButtons.None, 40, 60))
            Assert.Equal("Cursor Location: X = 40, Y = 42", f.mnuCurLoc.Text)
            Dim btn = Add(f, "Button", "Go", "70")
            btn.Location = New Point(30, 50)
            Raise(btn, "OnMouseMove", Mouse(MouseButtons.None, 1, 1))
            Assert.Equal("Button Control Location: X = 30, Y = 32", f.mnuControlLocation.Text)
            Answer(Sub() f.mnuSelvavoOutput.PerformClick(), Type("2", "OK"))
            Assert.Equal("2", PrivateField(f, "strDialogLoc"))
            Answer(Sub() f.mnuSelvavoOutput.PerformClick(), Type("9", "OK"))
            Assert.Equal("4", PrivateField(f, "strDialogLoc"))
            Answer(Sub() f.mnuSelvavoOutput.PerformClick(), Type("abc", "OK"))
            Assert.Equal("4", PrivateField(f, "strDialogLoc"))
        End Using
    End Sub

    <Fact>
    Public Sub J18_SettingsComeBackAfterCloseAndStart()
        Dim f = Start()
        f.SetBounds(20, 30, 790, 610)
        f.cboCtrlPropName.SelectedIndex = 3
        f.mnuToolTipToggle.PerformClick()
        f.btnClose.PerformClick()
        Using again = Start(keepSettings:=True)
            Assert.Equal(New Rectangle(20, 30, 790, 610), again.Bounds)
            Assert.Equal("Combo", again.cboCtrlPropName.SelectedItem)
            Assert.False(again.mnuToolTipToggle.Checked)
            Assert.True(again.mnuOptionsDynamicMove.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub J19_RegistrationGivesAKeyAndSwapsTheMenus()
        Using f = Start()
            Dim shown = Answer(Sub() f.mnuRegister.PerformClick(), Type("", "OK"), Click("OK"), Click("Cancel"))
            Assert.Contains("Please enter your name", shown(1))
            Assert.True(f.mnuRegister.Enabled)
            Answer(Sub() f.mnuRegister.PerformClick(), Type("Ann Smith", "OK"))
            Assert.False(f.mnuRegister.Enabled)
            Assert.True(f.mnuRegisterProduct.Enabled)
            Cryptone.strRegisterKey = ""
            Cryptone.ReadConfigFile()
            Assert.Equal("Ann Smith", Cryptone.strUserName)
            Assert.Equal(9, Cryptone.strRegisterKey.Length)
            Assert.NotEqual("Ann Smith", Cryptone.strRegisterKey)
            Assert.False(Cryptone.blnIsRegistered)
        End Using
    End Sub

    <Fact>
    Public Sub J20_AWrongActivationKeyIsRefused()
        Using f = Start()
            Answer(Sub() f.mnuRegister.PerformClick(), Type("Ann Smith", "OK"))
            Dim before = IO.File.ReadAllText(Cryptone.ConfigFile)
            Dim shown = Answer(Sub() f.mnuRegisterProduct.PerformClick(), Type("not-the-key", "OK"), Click("OK"), Click("Cancel"))
            Assert.Contains("not valid", shown(1))
            Assert.Contains(Cryptone.strRegisterKey, shown(0))
            Assert.False(Cryptone.blnIsRegistered)
            Assert.True(f.mnuRegisterProduct.Enabled)
            Assert.Equal(before, IO.File.ReadAllText(Cryptone.ConfigFile))
        End Using
    End Sub

    <Fact>
    Public Sub J21_HelpAndAboutOpenWithTheirTextAndClose()
        Using f = Start()
            Dim help = Answer(Sub() f.mnuHelpHelp.PerformClick(), Click("Close"))
            Assert.Contains("SaveSELVAVO", help(0))
            Dim about = Answer(Sub() f.mnuAboutAbout.PerformClick(), Click("OK"))
            Assert.Contains(f.Text, about(0))
            Assert.Contains("Version", about(0))
            Assert.Single(Application.OpenForms.Cast(Of Form))
        End Using
    End Sub
End Class
