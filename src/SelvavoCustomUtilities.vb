Imports System.IO

Namespace Global.Selvavo.Custom.Utilities

    ''' <summary>
    ''' Reads a text file into Text, either from a given path or from a file the user picks.
    ''' </summary>
    Public Class TextFileIn
        Public Text As String
        ' -1 when the user cancels the Open dialog, 0 when the file was read.
        Public ErrorNumber As Integer

        Public Sub TextFileInDirect(ByVal strPath As String, ByVal blnTrimEnd As Boolean)
            ' File's default UTF-8 on both sides keeps the characters above 127 that Crypting
            ' writes into the config file.
            Text = File.ReadAllText(strPath)
            If blnTrimEnd Then Text = TrimEndChr10(Text)
        End Sub

        Public Sub Read(ByVal blnTrimEnd As Boolean, ByVal intKind As Integer)
            Dim dlgOpen As New OpenFileDialog
            dlgOpen.Filter = TextFileOut.FileFilter(intKind)
            If dlgOpen.ShowDialog() <> DialogResult.OK Then
                ErrorNumber = -1
                Exit Sub
            End If
            TextFileInDirect(dlgOpen.FileName, blnTrimEnd)
            ErrorNumber = 0
        End Sub

        ''' <summary>
        ''' Each trailing Lf is taken as the end of a CrLf pair, so every pass removes two
        ''' characters; two characters or fewer ending in Lf become empty.
        ''' </summary>
        Public Function TrimEndChr10(ByVal strText As String) As String
            Do While strText.EndsWith(ControlChars.Lf)
                strText = strText.Substring(0, Math.Max(strText.Length - 2, 0))
            Loop
            Return strText
        End Function
    End Class

    ''' <summary>
    ''' Writes Text to a given path, or to a file the user picks in a Save dialog.
    ''' </summary>
    Public Class TextFileOut
        ' Index 0 is the SELVAVO script, 1 the layout file; TextFileIn.Read offers the same kinds.
        Friend Shared ReadOnly FileFilter() As String = {"SELVAVO script (*.selvavo)|*.selvavo", "Dialog layout (*.lay)|*.lay"}

        Public Text As String
        ' With OverWrite False the Save dialog asks before an existing file is replaced.
        Public OverWrite As Boolean
        ' -1 when the user cancels the Save dialog, 0 when the file was written.
        Public ErrorNumber As Integer

        Public Sub TextFileOutDirect(ByVal strPath As String)
            File.WriteAllText(strPath, Text)
        End Sub

        Public Sub CreateTextFile(ByVal intKind As Integer)
            Dim dlgSave As New SaveFileDialog
            dlgSave.Filter = FileFilter(intKind)
            dlgSave.OverwritePrompt = Not OverWrite
            If dlgSave.ShowDialog() <> DialogResult.OK Then
                ErrorNumber = -1
                Exit Sub
            End If
            TextFileOutDirect(dlgSave.FileName)
            ErrorNumber = 0
        End Sub
    End Class

    Public Class StringManipulation
        ' Lines end with vbCrLf, as a multiline TextBox gives them on Windows; Mono's ends the
        ' lines typed with Enter with vbLf alone.
        Public Function GetTextAsStringArray(ByVal strText As String) As String()
            Return strText.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        End Function

        Public Function GetAmountOfLines(ByVal strText As String) As Integer
            Return GetTextAsStringArray(strText).Length
        End Function
    End Class

End Namespace
