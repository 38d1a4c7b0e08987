''' <summary>The rules and refusals the jobs rest on: the trial count, the config file, bad input.</summary>
Public Class RuleTests

    <Fact>
    Public Sub ConfigFileRoundTripsThroughCrypting()
        ' Each test gets its own config file in the temp folder, so values written here cannot
        ' leak into other tests.
        Cryptone.ConfigFile = TempFile(".cfg")
        Cryptone.blnIsRegistered = False
        Cryptone.blnMnuRegister = False
        Cryptone.blnMnuRegisterProduct = True
        Cryptone.strUserName = "Zoe Quill"
        Cryptone.strRegisterKey = "k3y"
        Cryptone.strActivationKey = "Unregistered"
        Cryptone.intNumberOfTimesSaved = 3
        Cryptone.WriteConfigFile()
        Dim stored = IO.File.ReadAllText(Cryptone.ConfigFile)
        ' The user name must not appear as plain text, which shows WriteConfigFile stores the
        ' fields encrypted.
        Assert.DoesNotContain("Quill", stored)
        ' The fields are cleared before reading back, so the asserts below can only pass if
        ' ReadConfigFile restored the values from the file.
        Cryptone.strUserName = "" : Cryptone.blnMnuRegisterProduct = False : Cryptone.intNumberOfTimesSaved = 0
        Cryptone.ReadConfigFile()
        Assert.Equal("Zoe Quill", Cryptone.strUserName)
        Assert.Equal("k3y", Cryptone.strRegisterKey)
        Assert.True(Cryptone.blnMnuRegisterProduct)
        Assert.False(Cryptone.blnMnuRegister)
        Assert.Equal(3, Cryptone.intNumberOfTimesSaved)
    End Sub

    <Fact>
    Public Sub TrialEndsAtTheFifthSave()
        ' Four saves are already recorded, so the save in this block is the fifth and last one the
        ' trial allows.
        Using f = Start(savesUsed:=4)
            Assert.True(f.btnSave.Enabled)
            Add(f, "Button", "Go", "70")
            ' Three windows are answered in turn: the file dialog, then two messages. shown(2)
            ' holds the text of the second message.
            Dim shown = Answer(Sub() f.btnSave.PerformClick(), FileName(TempFile(".selvavo"), "Save"), Click("OK"), Click("OK"))
            Assert.Contains("already saved five", shown(2))
            Assert.False(f.btnSave.Enabled)
            ' The config file is read from disk again to check that the new count of five was
            ' actually written there.
            Cryptone.ReadConfigFile()
            Assert.Equal(5, Cryptone.intNumberOfTimesSaved)
        End Using
        ' A form started with five saves already used must come up with both save buttons
        ' disabled.
        Using f = Start(savesUsed:=5)
            Assert.False(f.btnSave.Enabled)
            Assert.False(f.btnSaveLayout.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AddRefusesBadNumbersAndSizes()
        Using f = Start()
            ' The text "1,5x" is not a double, so the Add is refused.
            Dim shown = Answer(Sub() Add(f, "Double", "1,5x", "50"), Click("OK"))
            Assert.Contains("Only double precision values", shown(0))
            ' The text "-4" is refused as an Integer because the minus sign is not a digit.
            shown = Answer(Sub() Add(f, "Integer", "-4", "50"), Click("OK"))
            Assert.Contains("Only numbers 0 through 9", shown(0))
            For Each bad In {"abc", "9"}
                ' Moving focus from the width box to the Add button makes the box validate and set
                ' its error.
                f.txtCtrlPropWidth.Focus()
                f.txtCtrlPropWidth.Text = bad
                f.btnAddNew.Focus()
                Assert.NotEqual("", f.ErrorProvider1.GetError(f.txtCtrlPropWidth))
                shown = Answer(Sub() f.btnAddNew.PerformClick(), Click("OK"))
                Assert.Contains("invalid entry", shown(0))
            Next
            ' None of the refused attempts may have placed a control on the panel.
            Assert.Empty(f.Panel3.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub EditRefusesBadNumbersAndKeepsTheControlSelected()
        Using f = Start()
            Dim dbl = Add(f, "Double", "1.5", "50")
            SelectControl(dbl)
            f.txtEditText.Text = "one"
            Dim shown = Answer(Sub() f.btnEdit.PerformClick(), Click("OK"))
            Assert.Contains("Only double precision values", shown(0))
            Dim int = Add(f, "Integer", "42", "50")
            SelectControl(int)
            f.txtEditText.Text = "4.2"
            shown = Answer(Sub() f.btnEdit.PerformClick(), Click("OK"))
            Assert.Contains("Only numbers 0 through 9", shown(0))
            Assert.Equal({"1.5", "42"}, {dbl.Text, int.Text})
            ' A red back colour is what the test takes as the sign that int is still selected
            ' after the refused edit.
            Assert.Equal(Color.Red, int.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub APlacePartlyOutsideThePanelIsRefused()
        Using f = Start()
            ' Dynamic move mode makes a mouse down on the panel try to place the selected control
            ' there.
            f.mnuOptionsDynamicMove.PerformClick()
            Dim btn = Add(f, "Button", "Go", "70")
            SelectControl(btn)
            Dim before As Point = btn.Location
            ' The point is 20 pixels from the right edge, so the 70-wide button would stick out
            ' past the panel.
            Raise(f.Panel3, "OnMouseMove", Mouse(MouseButtons.None, f.Panel3.Width - 20, 60))
            Dim shown = Answer(Sub() Raise(f.Panel3, "OnMouseDown", Mouse(MouseButtons.Left, f.Panel3.Width - 20, 60)), Click("OK"))
            Assert.Contains("Unable to place Control", shown(0))
            ' The refused placement must leave the button where it was.
            Assert.Equal(before, btn.Location)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningABrokenLayoutIsReported()
        Using f = Start()
            Dim path = TempFile(".lay")
            IO.File.WriteAllText(path, "wide" & vbCrLf & "high" & vbCrLf & "*****" & vbCrLf & "1" & vbCrLf & "1")
            ' The answers go to the Open dialog, then a Yes prompt, then the OK on the read error,
            ' which is why shown(2) holds the error.
            Dim shown = Answer(Sub() f.btnOpen.PerformClick(), FileName(path, "Open"), Click("Yes"), Click("OK"))
            Assert.Contains("Error reading the saved data file", shown(2))
        End Using
    End Sub
End Class
