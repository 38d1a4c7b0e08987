' Turns the controls laid out on Panel3 into a dialog-box script and writes it out through a
' TextFileOut object when the save button or its menu item is clicked. One pass over Panel3's
' controls gives each recognized control the next index. That pass appends text to five separate
' string buffers: string list definitions, dialog control statements, selection tests, read-back
' code and initial list selections. After the loop the buffers are joined in a fixed order behind
' a header and the file is created. When ErrorNumber is 0 and Cryptone reports no registration, a
' splash form is shown and a save counter kept in Cryptone is raised and stored, which disables
' saving once it reaches 5.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Save Code or a SPB Project Info FILE "

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click, mnuSaveSELVAVO.Click
        ' MyCodeFile only gathers the finished script in its Text property; CreateTextFile is
        ' called once, after every buffer has been assembled.
        Dim MyCodeFile As New TextFileOut
        ' These buffers are filled side by side during the loop and joined only at the end. Each
        ' control can add to several sections of the script this way without the sections
        ' interleaving.
        Dim strDialogDim As String = ""
        Dim strSelectionList As String = ""
        Dim strGetDialogVariables As String = ""
        Dim strListBoxEntries As String = ""
        Dim strExecuteList As String = ""

        Dim intIndex, intX, intY, intHeight, intWidth As Integer
        Dim i As Integer
        Dim sngScaleX, sngScaleY As Single
        Dim strVar As String
        Dim intNumberOfEntries As Integer

        ' intIndex starts at -1 and each recognized control raises it before use, so the first
        ' control gets 0 and the numbers run 0, 1, 2 across all control kinds together. The same
        ' number links a control's dg_add_ line, its intError test and its read-back variables, so
        ' the order of Panel3.Controls decides the numbering.
        intIndex = -1
        sngScaleX = 6.0 'vbUser = units 6 points wide
        sngScaleY = 13.0 'vbUser = units 13 points high
        ' Every generated statement refers to the dialog through this name, so changing it renames
        ' the dialog handle throughout the whole script.
        strVar = "dBox"

        'This shall set the initial value in the listboxes to 0
        strExecuteList = "// Sets the initial selection Index of the List Box to first entry" & vbCrLf

        ' These flag constants are written into the script for the user to append to dg_add_ lines
        ' by hand; the generated selection comments refer to DG_RET_ON_SEL by this exact name.
        strDialogDim = "DG_RET_ON_SEL = 0x00000001" & vbCrLf
        strDialogDim = strDialogDim & "DG_FROZEN     = 0x00000002" & vbCrLf
        strDialogDim = strDialogDim & "DG_HIDDEN     = 0x00000004" & vbCrLf
        strDialogDim = strDialogDim & "DG_CANCEL     = 0x00000008" & vbCrLf
        strDialogDim = strDialogDim & "DG_DEFAULT    = 0x00002000" & vbCrLf & vbCrLf
        strDialogDim = strDialogDim & ":DIALOGBOX" & vbCrLf

        strDialogDim = strDialogDim & "dg_init_dialog "
        ' The dialog height is the panel height minus the 18 pixel header and Panel4, counted in
        ' units of 13. For example, Panel3.Height 400 and Panel4.Height 30 give (400 - 18 - 30) /
        ' 13 = 27.0769, which is written as 27.08.
        strDialogDim = strDialogDim & Format(((Panel3.Height - 18 - Panel4.Height) / sngScaleY), "0.00") & ", " 'subtracting the height of the header and the note (18)
        ' The width is counted in units of 6: Panel3.Width 500 minus Panel2.Width 200 gives 300 /
        ' 6 = 50.00.
        strDialogDim = strDialogDim & Format(((Panel3.Width - Panel2.Width) / sngScaleX), "0.00") & ", 0, " 'subtracting the additional width of the Newly Added Controls
        ' The caption goes between double quotes, followed by empty argument slots and then
        ' strDialogLoc exactly as it stands.
        strDialogDim = strDialogDim & """" & lblTitle.Text & """" & ", " & ", " & ", " & strDialogLoc & ", " & vbCrLf
        ' The result of dg_init_dialog is taken from @error into the dialog variable, which every
        ' later dg_ statement then receives as its first argument.
        strDialogDim = strDialogDim & strVar & " = @error" & vbCrLf

        ' Controls are visited in the order of Panel3.Controls. Every branch below follows the
        ' same pattern: raise intIndex, convert position and size into dialog units, and append to
        ' whichever buffers that kind needs.
        For Each ctl As Control In Panel3.Controls
            ' Dispatch is on the control's Name, not its type. A control reaches a case only if
            ' its Name matches one of these strings exactly, and the Combo and List cases then
            ' cast it to their type to read its items.
            Select Case ctl.Name
                ' Group boxes produce only a dg_add_box line with position and size. They add
                ' nothing to the selection tests or the read-back code.
                Case "GroupBox"
                    intIndex = intIndex + 1
                    ' Location.Y goes into intX and Location.X into intY, so in every branch intX
                    ' is the vertical offset and intY the horizontal one. Example: a control at
                    ' Location (60, 148) is placed (148 - 18) / 13 = 10.00 down and 60 / 6 = 10.00
                    ' across.
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intHeight = ctl.Height
                    intWidth = ctl.Width
                    strDialogDim = strDialogDim & "dg_add_box " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & Format((intHeight / sngScaleY), "0.00") & ", "  'height
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'width
                    strDialogDim = strDialogDim & """" & ctl.Text & """" & ", " & ", " & ", " & vbCrLf

                ' Buttons get a position and a width but no height. They are the only kind whose
                ' intError test is written as live code rather than inside comments.
                Case "Button" 'BUTTON
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intWidth = ctl.Width
                    strDialogDim = strDialogDim & "dg_add_button " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'width
                    strDialogDim = strDialogDim & """" & ctl.Text & """" & ", " & ", " & ", " & vbCrLf

                    'The if statement below is only true when DG_RET_ON_SEL is set in the dg_add_... statement
                    strSelectionList = strSelectionList & "if (intError == " & intIndex & ")" & vbCrLf
                    ' The two characters \n are written as they are into the script's message
                    ' text, and the button caption is placed inside that quoted text.
                    strSelectionList = strSelectionList & "    MessageBox " & """" & "You have clicked the " & "'" & "Button" & "'" & " named " & ctl.Text & " \n SELVAVO code has to be added" & """" & ", 0" & vbCrLf
                    strSelectionList = strSelectionList & "    // Delete or comment out the line above and add the code for your Button click" & vbCrLf & vbCrLf

                ' Check boxes pass 0 in the slot after the position and then the caption. Their
                ' selection block is written entirely as comments, and their state is read back
                ' with dg_get_check.
                Case "CheckBox"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    strDialogDim = strDialogDim & "dg_add_check " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & "0, " & """" & ctl.Text & """" & ", " & ", " & ", " & vbCrLf

                    'The if statement below is only true when DG_RET_ON_SEL is set in the dg_add_... statement
                    strSelectionList = strSelectionList & "//For the next if statement below to work, DG_RET_ON_SEL has to be added to the end of" & vbCrLf
                    strSelectionList = strSelectionList & "//the following line above (behind the last comma): dg_add_check " & strVar & ", " & intIndex & " ...." & vbCrLf
                    strSelectionList = strSelectionList & "//if (intError == " & intIndex & ")" & vbCrLf
                    strSelectionList = strSelectionList & "    //MessageBox " & """" & "You have clicked the " & "'" & "Check" & "'" & " named " & ctl.Text & """" & ", 0" & vbCrLf
                    strSelectionList = strSelectionList & "    // See dg_set_check setting in the SELVAVO documentation" & vbCrLf
                    strSelectionList = strSelectionList & "    // to set the Check Box value." & vbCrLf & vbCrLf

                    ' Each read-back variable carries the control index in its name, for example
                    ' intCheck3, so no two controls declare the same variable.
                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "INT intCheck" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_check " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "intCheck" & intIndex & " = @error //0 if unchecked, 1 if checked" & vbCrLf & vbCrLf
                ' Combo boxes need a string list declared ahead of the dialog, named from ctl.Name
                ' plus the index. This branch is reached only when the Name is "ComboBox", so the
                ' list is $$ComboBox followed by the index.
                Case "ComboBox"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intHeight = ctl.Height
                    intWidth = ctl.Width
                    ' For a combo with no items this is -1, so the For loop below runs zero times
                    ' and the list gets only its declaration line.
                    intNumberOfEntries = CType(ctl, ComboBox).Items.Count - 1
                    'Adding the SLIST selection code
                    strListBoxEntries = strListBoxEntries & "SLIST $$" & ctl.Name & intIndex.ToString
                    strListBoxEntries = strListBoxEntries & "[0]" & vbCrLf
                    ' Example: a combo at index 2 holding "A" and "B" produces $$ComboBox2[0] =
                    ' "A" and $$ComboBox2[1] = "B".
                    For i = 0 To intNumberOfEntries
                        strListBoxEntries = strListBoxEntries & "$$" & ctl.Name & intIndex.ToString & "[" & i.ToString & "] = " & """" & CType(ctl, ComboBox).Items(i).ToString & """" & vbCrLf
                    Next i
                    strListBoxEntries = strListBoxEntries & vbCrLf

                    ' The combo line refers to the string list built above by the same $$ name, so
                    ' that name and this statement must stay in step.
                    strDialogDim = strDialogDim & "dg_add_combo " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & "6.00, " 'always 6
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'length
                    ' The first item is shown as the combo's starting entry; a combo with no items
                    ' starts empty.
                    strDialogDim = strDialogDim & "1, """ & If(CType(ctl, ComboBox).Items.Count > 0, CType(ctl, ComboBox).Items(0).ToString, "") & """" & ", , $$" & ctl.Name & intIndex.ToString & ", , , " & vbCrLf

                    ' A combo is read back in two steps. dg_get_combo_list_active leaves the
                    ' selected position in @error, and SPRINT then uses that position to look the
                    ' text up in the same string list.
                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "INT intCombo" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_combo_list_active " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "intCombo" & intIndex & " = @error // Gets index of the selected entry in the Combo box." & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "STRING $strCombo" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_combo_string " & strVar & ", intCombo" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "SPRINT $strCombo" & intIndex & ", " & """" & "%s" & """" & ", " & "$$" & ctl.Name & intIndex.ToString & "[intCombo" & intIndex & "]" & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "// $strCombo" & intIndex & " holds the text that had been selected." & vbCrLf & vbCrLf

                ' List boxes follow the combo pattern but also pass a height and no starting text.
                ' They also add a dg_set_list line to strExecuteList so that item 0 is selected
                ' once the dialog has been drawn.
                Case "ListBox"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intHeight = ctl.Height
                    intWidth = ctl.Width
                    ' As with combos, an empty list box gives -1 here, so only the list's
                    ' declaration line is written.
                    intNumberOfEntries = CType(ctl, ListBox).Items.Count - 1
                    'Adding the SLIST selection code
                    strListBoxEntries = strListBoxEntries & "SLIST $$" & ctl.Name & intIndex.ToString
                    strListBoxEntries = strListBoxEntries & "[0]" & vbCrLf
                    For i = 0 To intNumberOfEntries
                        strListBoxEntries = strListBoxEntries & "$$" & ctl.Name & intIndex.ToString & "[" & i.ToString & "] = " & """" & CType(ctl, ListBox).Items(i).ToString & """" & vbCrLf
                    Next i
                    strListBoxEntries = strListBoxEntries & vbCrLf

                    strDialogDim = strDialogDim & "dg_add_list " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & Format((intHeight / sngScaleY), "0.00") & ", "  'height
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'width
                    ' The list box is tied to its entries only through the $$ListBox name plus
                    ' index built above.
                    strDialogDim = strDialogDim & ", " & "$$" & ctl.Name & intIndex.ToString & ", , , " & vbCrLf

                    'The if statement below is only true when DG_RET_ON_SEL is set in the dg_add_... statement
                    strSelectionList = strSelectionList & "//For the next if statement below to work, DG_RET_ON_SEL has to be added to the end of" & vbCrLf
                    strSelectionList = strSelectionList & "//the following line above (behind the last comma): dg_add_list " & strVar & ", " & intIndex & " ...." & vbCrLf
                    strSelectionList = strSelectionList & "//if (intError == " & intIndex & ")" & vbCrLf
                    strSelectionList = strSelectionList & "    //MessageBox " & """" & "You have clicked the " & "'" & "List" & "'" & " named " & "$$" & ctl.Name & intIndex.ToString & """" & ", 0" & vbCrLf
                    strSelectionList = strSelectionList & "    // See dg_set_list and dg_set_list_text" & vbCrLf
                    strSelectionList = strSelectionList & "    // settings in the SELVAVO documentation" & vbCrLf
                    strSelectionList = strSelectionList & "    // to get or set the List Box values." & vbCrLf & vbCrLf

                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "INT intList" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_list " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "intList" & intIndex & " = @error // Gets index of the selected entry in the List box." & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "STRING $strList" & intIndex & vbCrLf
                    ' The selected text is found by indexing the control's string list with the
                    ' position just read into intList.
                    strGetDialogVariables = strGetDialogVariables & "SPRINT $strList" & intIndex & ", " & """" & "%s" & """" & ", " & "$$" & ctl.Name & intIndex.ToString & "[intList" & intIndex & "]" & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "// $strList" & intIndex & " holds the text that had been selected." & vbCrLf & vbCrLf
                    'now make the First Entry the initially selected
                    strExecuteList = strExecuteList & "dg_set_list " & strVar & ", " & intIndex & ", 0" & vbCrLf 'The last value is 0 as it starts with 0 for the first entry
                ' Labels become dg_add_note lines that carry only a position and their text. The
                ' read-back copies @strdat into a string variable after dg_get_note.
                Case "Label"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intWidth = ctl.Width
                    strDialogDim = strDialogDim & "dg_add_note " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & """" & ctl.Text & """" & ", " & ", " & ", " & vbCrLf

                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "STRING $strNote" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_note " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "SPRINT $strNote" & intIndex & ", " & """" & "%s" & """" & ", @strdat" & vbCrLf & vbCrLf

                ' A panel named PanelNew stands for a whole radio group. The texts of its child
                ' controls become one string list, and the group as a whole takes a single index.
                Case "PanelNew" 'RADIOS BUTTONS
                    Dim x As Integer = ctl.Controls.Count
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    'Adding the SLIST selection code
                    strListBoxEntries = strListBoxEntries & "SLIST $$Radio" & intIndex.ToString
                    strListBoxEntries = strListBoxEntries & "[0]" & vbCrLf

                    Dim strListName As String = "$$Radio" & intIndex.ToString
                    Dim j As Integer = -1
                    ' Radio entries follow the order of the PanelNew's Controls. j starts at -1 so
                    ' the first button is [0].
                    For Each ctl2 As Control In ctl.Controls
                        j = j + 1
                        strListBoxEntries = strListBoxEntries & strListName & "[" & j.ToString & "] = " & """" & ctl2.Text & """" & vbCrLf
                    Next ctl2
                    strListBoxEntries = strListBoxEntries & vbCrLf

                    ' The radio line passes 0 and an empty slot before the list name. The group's
                    ' result comes back through dg_get_Radio as the position of the selected
                    ' button in that list.
                    strDialogDim = strDialogDim & "dg_add_radio " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & "0"
                    strDialogDim = strDialogDim & ", , " & strListName & ", , , " & vbCrLf


                    'The if statement below is only true when DG_RET_ON_SEL is set in the dg_add_... statement
                    strSelectionList = strSelectionList & "//For the next if statement below to work, DG_RET_ON_SEL has to be added to the end of" & vbCrLf
                    strSelectionList = strSelectionList & "//the following line above (behind the last comma): dg_add_radio " & strVar & ", " & intIndex & " ...." & vbCrLf
                    strSelectionList = strSelectionList & "//if (intError == " & intIndex & ")" & vbCrLf
                    strSelectionList = strSelectionList & "    //MessageBox " & """" & "You have clicked the " & "'" & "Radio" & "'" & " named " & strListName & " \n SELVAVO can be added" & """" & ", 0" & vbCrLf
                    strSelectionList = strSelectionList & "    // See dg_radio_align, dg_set_radio and dg_set_radio_text" & vbCrLf
                    strSelectionList = strSelectionList & "    // settings in the SELVAVO documentation" & vbCrLf
                    strSelectionList = strSelectionList & "    // to get or set the Radio Button values." & vbCrLf & vbCrLf


                    ' Only the selected position is read back for a radio group; unlike combos and
                    ' lists, no text lookup is generated.
                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "INT intRadio" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_Radio " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "intRadio" & intIndex & " = @error // Gets index of the selected Radio Button." & vbCrLf & vbCrLf

                ' The starting value ctl.Text is written without quotes, and "%f" is passed as the
                ' display format.
                Case "TextBoxDouble"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intWidth = ctl.Width
                    strDialogDim = strDialogDim & "dg_add_text_double " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'length
                    strDialogDim = strDialogDim & """" & "%f" & """" & ", "
                    strDialogDim = strDialogDim & ctl.Text & ", , , " & vbCrLf

                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "DOUBLE dblDouble" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_text_double " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dblDouble" & intIndex & " = @error " & vbCrLf & vbCrLf

                ' This is the same layout as the double box, but with "%d" as the format and an
                ' INT read-back variable.
                Case "TextBoxInteger"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intWidth = ctl.Width
                    strDialogDim = strDialogDim & "dg_add_text_int " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'length
                    strDialogDim = strDialogDim & """" & "%d" & """" & ", "
                    strDialogDim = strDialogDim & ctl.Text & ", , , " & vbCrLf

                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "INT intInteger" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_text_int " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "intInteger" & intIndex & " = @error " & vbCrLf & vbCrLf

                ' String boxes leave the format slot empty and put their starting text in quotes
                ' instead.
                Case "TextBoxString"
                    intIndex = intIndex + 1
                    intX = ctl.Location.Y - 18 '18 due to the Note part which has to be substracted from the value
                    intY = ctl.Location.X
                    intWidth = ctl.Width
                    strDialogDim = strDialogDim & "dg_add_text_string " & strVar & ", "
                    strDialogDim = strDialogDim & intIndex.ToString & ", "
                    strDialogDim = strDialogDim & Format((intX / sngScaleY), "0.00") & ", " 'vertical position
                    strDialogDim = strDialogDim & Format((intY / sngScaleX), "0.00") & ", " 'Horizontal position
                    strDialogDim = strDialogDim & Format((intWidth / sngScaleX), "0.00") & ", " 'length
                    strDialogDim = strDialogDim & ", "
                    strDialogDim = strDialogDim & """" & ctl.Text & """" & ", , , " & vbCrLf

                    strGetDialogVariables = strGetDialogVariables & "// Get setting for " & strVar & " Index " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "STRING $strString" & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "dg_get_text_string " & strVar & ", " & intIndex & vbCrLf
                    strGetDialogVariables = strGetDialogVariables & "SPRINT $strString" & intIndex & ", " & """" & "%s" & """" & ", @strdat" & vbCrLf & vbCrLf

                ' A control whose Name matches no case only raises a message box. intIndex is not
                ' raised for it, so no gap appears in the numbering.
                Case Else
                    MsgBox("Unknown Control!")

            End Select
        Next ctl

        ' dg_draw_dialog closes the control definitions, and the initial list selections follow
        ' directly after it.
        strDialogDim = strDialogDim & "dg_draw_dialog " & strVar & vbCrLf & vbCrLf

        ' strExecuteList always begins with its comment line, so this section is written even when
        ' Panel3 holds no list box.
        strDialogDim = strDialogDim & strExecuteList & vbCrLf & vbCrLf
        strDialogDim = strDialogDim & ":RUN_DIALOG_BOX" & vbCrLf
        strDialogDim = strDialogDim & "dg_run_dialog " & strVar & vbCrLf
        ' intError keeps the run result, and each generated if (intError == n) test compares it
        ' with a control index.
        strDialogDim = strDialogDim & "INT intError = @error" & vbCrLf & vbCrLf

        ' The selection tests come right after the run statement and ahead of the read-back label,
        ' which is where the banner below tells the user to add code.
        strDialogDim = strDialogDim & strSelectionList & vbCrLf
        strDialogDim = strDialogDim & "//***********************************************" & vbCrLf
        strDialogDim = strDialogDim & "// Code has to be added above this line and below" & vbCrLf
        strDialogDim = strDialogDim & "// this line: INT intError = @error" & vbCrLf
        strDialogDim = strDialogDim & "// in order to get to GetDialogControlVariables" & vbCrLf
        strDialogDim = strDialogDim & "//***********************************************" & vbCrLf & vbCrLf

        ' The read-back code sits under its own label after the selection tests and before the
        ' dialog is erased and freed.
        strDialogDim = strDialogDim & ":GetDialogControlVariables" & vbCrLf
        strDialogDim = strDialogDim & strGetDialogVariables

        strDialogDim = strDialogDim & ":DISPOSE_DIALOG_BOX" & vbCrLf
        strDialogDim = strDialogDim & "// Here the dialog gets erased and the memory gets disposed" & vbCrLf
        strDialogDim = strDialogDim & "dg_erase_dialog " & strVar & vbCrLf
        strDialogDim = strDialogDim & "dg_free_dialog " & strVar & vbCrLf & vbCrLf
        strDialogDim = strDialogDim & "// END OF CODE CREATION"

        ' The header lines are written first, and the buffers are appended after them.
        MyCodeFile.Text = "//Code Created with SELVAVO Dialog Box Creator" & vbCrLf & _
                           "//If you want me to improve this Program," & vbCrLf & _
                           "//then please support it." & vbCrLf & _
                           "//Thank you!" & vbCrLf & vbCrLf
        ' The list declarations come before the dialog code because dg_add_combo, dg_add_list and
        ' dg_add_radio refer to those lists by name.
        MyCodeFile.Text = MyCodeFile.Text & strListBoxEntries & vbCrLf & strDialogDim
        ' ErrorNumber is read after this call to decide whether the save counts toward the limit.
        MyCodeFile.CreateTextFile(0)

        'Now the number of times the file is saved
        SaveRegistry()
        ' A save counts toward the limit only when ErrorNumber is 0, and a registered state skips
        ' the whole block.
        If MyCodeFile.ErrorNumber = 0 Then
            If Cryptone.blnIsRegistered = False Then
                Dim frmSplash As New frmSplash
                frmSplash.ShowDialog()

                ' Example: starting from 2, this save makes 3. That is below 5, so the message
                ' reports 5 - 3 = 2 more saves. When the count reaches 5, the save button is
                ' disabled instead.
                Cryptone.intNumberOfTimesSaved = Cryptone.intNumberOfTimesSaved + 1
                If Cryptone.intNumberOfTimesSaved >= 5 Then
                    Me.btnSave.Enabled = False
                    MessageBox.Show("I am sorry, you have already saved five SELVAVO's." & vbCrLf & "You must register to save files again!", "Number of saved SELVAVO's", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call Cryptone.WriteConfigFile() 'Now even save the Numbers used
                Else
                    ' WriteConfigFile is called in both branches, after the count has been raised.
                    Call Cryptone.WriteConfigFile()
                    MessageBox.Show("You may save " & (5 - Cryptone.intNumberOfTimesSaved).ToString & " more times", "Number of saved SELVAVO's", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If
        End If

    End Sub

#End Region

End Class
