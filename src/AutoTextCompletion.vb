''' <summary>
''' Offers word completion inside a TextBox. On each key press, AutoText takes the partial word
''' before the caret on the current line and looks up the first list entry that starts with it. It
''' shows that entry in a label placed below the word and keeps it in TxtProposal. A later Tab
''' replaces the partial word with the stored proposal plus a space. Escape or an empty box hides
''' the label and drops the proposal.
''' </summary>
Public Class AutoTextCompletion
    ''' <summary>
    ''' Reset from project data on every AutoText call, and read by FindNearestWord.
    ''' </summary>
    Public Shared WordList As List(Of String)
    ''' <summary>
    ''' Holds the proposal from the last key press between calls, so Tab can use it.
    ''' </summary>
    Public Shared TxtProposal As WordCompletion

    ''' <summary>
    ''' Reloads the words from the database into both the project data and WordList.
    ''' </summary>
    Public Shared Sub UpdateWorList()
        CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()
        WordList = CentralDataStore.ProjectData.Leistungswörter
    End Sub

    Public Shared Function AutoText(ByVal TxtBox As TextBox, ByVal LabelVorschlag As Label, ByVal e As KeyEventArgs) As String
        WordList = CentralDataStore.ProjectData.Leistungswörter
        ' Tab inserts the proposal stored on the previous keystroke.
        If e.KeyCode = Keys.Tab And OptionsBTB.UserInput.AutoText = True Then
            TxtBox.Text = SetTextProposal(TxtBox, TxtProposal, LabelVorschlag)
            TxtProposal = Nothing
        ElseIf e.KeyCode <> Keys.Tab And e.KeyCode <> Keys.Escape And TxtBox.Text <> "" And OptionsBTB.UserInput.AutoText = True Then
            ' Any exception while building a proposal is discarded, so the key press still returns
            ' the box text.
            Try
                TxtProposal = GetTextProposal(TxtBox, LabelVorschlag)
            Catch
            End Try
        ElseIf e.KeyCode = Keys.Escape Or TxtBox.Text = "" Then
            LabelVorschlag.Visible = False
            TxtProposal = Nothing
        End If
        Return TxtBox.Text
    End Function

    Public Shared Function GetTextProposal(ByVal TxtBox As TextBox, ByVal LabelVorschlag As Label) As WordCompletion
        GetTextProposal = New WordCompletion()
        ' Selects from the line start to the caret to read the text before it, then puts the caret
        ' back with no selection.
        Dim TextSelectionStart As Integer = TxtBox.SelectionStart
        Dim StartZeile As String = TxtBox.GetFirstCharIndexOfCurrentLine
        TxtBox.SelectionStart = StartZeile
        TxtBox.SelectionLength = TextSelectionStart - StartZeile
        Dim CurrentLineText As String = TxtBox.SelectedText
        TxtBox.SelectionStart = TextSelectionStart
        TxtBox.SelectionLength = 0

        Dim CurrentText As String
        ' Only the last space-separated token counts. With "Wand strei" it is "strei"; after a
        ' trailing space it is "", and no search runs.
        Dim TxtSplit = Split(CurrentLineText, " ")
        CurrentText = TxtSplit(UBound(TxtSplit))
        Dim SuchWort As String = Nothing
        If CurrentText <> "" Then
            SuchWort = FindNearestWord(CurrentText)
        End If
        ' In VB, a string compared with Nothing is treated as "", so an empty match also counts as
        ' not found.
        If SuchWort <> Nothing Then
            GetTextProposal.Found = True
            GetTextProposal.TextVorschlag = SuchWort
            GetTextProposal.TextResult = SuchWort + " "
            ' Places the label two font heights below the character before the caret, in the
            ' coordinates of the box's parent.
            GetTextProposal.PostionLabel = TxtBox.GetPositionFromCharIndex(TxtBox.SelectionStart - 1)
            GetTextProposal.PostionLabel.X += TxtBox.Left
            GetTextProposal.PostionLabel.Y += TxtBox.Top + TxtBox.Font.GetHeight * 2
            LabelVorschlag.Location = GetTextProposal.PostionLabel
            LabelVorschlag.Text = GetTextProposal.TextVorschlag
            LabelVorschlag.Visible = GetTextProposal.Found
            LabelVorschlag.BringToFront()
            LabelVorschlag.Parent = TxtBox.Parent
        Else
            LabelVorschlag.Visible = GetTextProposal.Found
        End If
    End Function

    Public Shared Function FindNearestWord(ByVal TrgString As String) As String
        ' ListBox.FindString finds the first item that starts with the text, ignoring case, so
        ' "ab" matches "Abbruch"; no match (-1) returns Nothing.
        Dim lbx As New ListBox
        lbx.Items.AddRange(WordList.ToArray)
        Dim index As Integer
        index = lbx.FindString(TrgString)
        Dim strResult As String = Nothing
        If index <> -1 Then
            strResult = lbx.Items.Item(index).ToString
        End If
        Return strResult
    End Function

    Public Shared Function SetTextProposal(ByVal TxtBox As TextBox, ByVal WordVorschlag As WordCompletion, ByVal LabelVorschlag As Label) As String
        If Not WordVorschlag.Found Then
            Return TxtBox.Text
        End If

        Dim TextSelectionStart As Integer = TxtBox.SelectionStart
        Dim StartZeile As String = TxtBox.GetFirstCharIndexOfCurrentLine
        TxtBox.SelectionStart = StartZeile
        TxtBox.SelectionLength = TextSelectionStart - StartZeile
        Dim CurrentLineText As String = TxtBox.SelectedText
        TxtBox.SelectionStart = TextSelectionStart
        TxtBox.SelectionLength = 0

        Dim CurrentText As String
        Dim TxtSplit = Split(CurrentLineText, " ")
        CurrentText = TxtSplit(UBound(TxtSplit))


        ' Overwrites the partial word. With caret 10 and "strei", characters 5–10 are replaced by
        ' TextResult, leaving the caret after the added space.
        Dim WordLength As Integer = CurrentText.Length
        TxtBox.SelectionStart = TextSelectionStart - WordLength
        TxtBox.SelectionLength = WordLength
        TxtBox.SelectedText = WordVorschlag.TextResult
        LabelVorschlag.Visible = False
        UpdateWorList()
        Return TxtBox.Text
    End Function
End Class
