''' <summary>
''' Exercises the code lookup that double-clicking a main-form field opens. The tests check its
''' title, notes, footnotes and code grid, how its text boxes size to wrapped lines, keyboard
''' scrolling, and picking a row back into the field. They also cover range rows that prompt through
''' an InputBox and the messages that replace the lookup when site or histology is missing or
''' unknown. Each test runs on the UI worker thread and answers the modal forms through the steps
''' passed to UI.OpenLookup, closing the lookup itself when it is done.
''' </summary>
Public Class LookupTests
    <Fact>
    Public Sub ExtensionLookupShowsTitleNotesAndCodeGrid()
        Dim title As String = Nothing, notes As String = Nothing, notesHeight As Integer, width As Integer, codes As New List(Of String)
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   UI.OpenLookup(main.txtExtension, Sub(f)
                                                        Dim lookup As CSLookup = f
                                                        title = lookup.txtSchema.Text
                                                        notes = lookup.txtNotes.Text
                                                        notesHeight = lookup.txtNotes.Height
                                                        width = lookup.tblCSLookup.Columns("Code").Width
                                                        For Each row As DataGridViewRow In lookup.tblCSLookup.Rows
                                                            ' Cells are read by index 0, by the name Description
                                                            ' and by index 2, so each entry is code, description
                                                            ' and third column joined by "|".
                                                            codes.Add(row.Cells(0).Value & "|" & row.Cells("Description").Value & "|" & row.Cells(2).Value)
                                                        Next
                                                        ' This step closes the lookup itself; otherwise its
                                                        ' modal loop would keep OpenLookup from returning.
                                                        lookup.Close()
                                                    End Sub)
               End Sub)
        Assert.Equal("Breast - CS Extension", title)
        Assert.StartsWith("Code the farthest extension", notes)
        ' Two notes, each followed by two blank lines: at least four lines of 14.6 pixels.
        Assert.True(notesHeight >= 58, "notes height " & notesHeight)
        ' Every column but the description is 60 pixels wide.
        Assert.Equal(60, width)
        ' There are eight rows; index 4 is the fifth row, the one with code 400.
        Assert.Equal(8, codes.Count)
        Assert.Equal("400|Invasion of the chest wall or of the skin|T4", codes(4))
    End Sub

    <Fact>
    Public Sub CodeColumnsBeforeTheDescriptionReadTheirOwnCells()
        Dim row As Object() = Nothing
        ' ItemArray holds every column of the first SSF1 row, so the comparison fails if a column
        ' is added or a value is read from another cell.
        UI.Run(Sub() row = GetLookup("C509", "8500", SSF1).Table.Rows(0).ItemArray)
        Assert.Equal({"010", "POS", "Positive; elevated"}, row)
    End Sub

    <Fact>
    Public Sub LookupSizesSubtitleAndFootnotesByTheirWrappedLines()
        Dim subtitle As Boolean, footnotes As String = Nothing, oneLine As Integer, wrapped As Integer
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   UI.OpenLookup(main.txtTumorSize, Sub(f)
                                                        Dim lookup As CSLookup = f
                                                        ' Both conditions must hold: the subtitle box is
                                                        ' shown and it holds the expected text.
                                                        subtitle = lookup.txtMessage.Visible AndAlso lookup.txtMessage.Text = "Revised 12/2026"
                                                        footnotes = lookup.txtFootNotes.Text
                                                        oneLine = lookup.txtMessage.Height
                                                        ' The first note wraps to two lines at 750 pixels.
                                                        lookup.lblText.Text = TrimNulls(GetNotes("C509", "8500", SIZ).Table.Rows(0)(0))
                                                        ' EM_GETLINECOUNT asks the edit control for its line
                                                        ' count after word wrap at its current width.
                                                        wrapped = SendMessageINT(lookup.lblText.Handle, EM_GETLINECOUNT, 0, 0)
                                                        lookup.Close()
                                                    End Sub)
               End Sub)
        Assert.True(subtitle)
        Assert.Equal(15, oneLine)
        Assert.Equal(2, wrapped)
        Assert.Equal("A size from the pathology report takes precedence over a size from imaging.", footnotes)
    End Sub

    <Fact>
    Public Sub PageDownAndHomeScrollTheLookupPanel()
        ' home starts at -1 so that the assertion fails if the step never ran.
        Dim down As Integer, home As Integer = -1
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   UI.OpenLookup(main.txtTumorSize, Sub(f)
                                                        Dim lookup As CSLookup = f
                                                        lookup.txtNotes.Focus()
                                                        ' Keys.Next is Page Down; the key is raised on the
                                                        ' notes box through OnPreviewKeyDown, yet it is the
                                                        ' panel, not the box, that must scroll, by 50
                                                        ' pixels.
                                                        UI.Raise(lookup.txtNotes, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Next))
                                                        down = lookup.CSPanel.VerticalScroll.Value
                                                        UI.Raise(lookup.txtNotes, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Home))
                                                        home = lookup.CSPanel.VerticalScroll.Value
                                                        lookup.Close()
                                                    End Sub)
               End Sub)
        Assert.Equal(50, down)
        Assert.Equal(0, home)
    End Sub

    <Fact>
    Public Sub EnterOnARowPutsItsCodeIntoTheField()
        ' open starts True, so it has to be read back as False for the test to pass.
        Dim field As String = Nothing, open As Boolean = True
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   ' The field is cleared first so that 400 can only come from the picked row.
                   main.txtExtension.Text = ""
                   UI.OpenLookup(main.txtExtension, Sub(f)
                                                        Dim lookup As CSLookup = f
                                                        ' Enter on row 4 both writes the row's code and
                                                        ' closes the lookup, so this step leaves the closing
                                                        ' to it.
                                                        UI.Pick(lookup, 4)
                                                    End Sub)
                   field = main.txtExtension.Text
                   ' This reads through My.Forms, the same per-thread default instance that the
                   ' form's code refers to as CSLookup.
                   open = proCSSAPICalls.My.MyProject.Forms.CSLookup.Visible
               End Sub)
        Assert.Equal("400", field)
        Assert.False(open)
    End Sub

    <Fact>
    Public Sub RangeRowAsksAgainUntilAThreeDigitValueInRange()
        Dim field As String = Nothing, prompts As New List(Of String)
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   ' The steps answer the lookup and then three InputBoxes in turn. The answers
                   ' are appended to prompts while the dialogs run, and the Seen entries only
                   ' after OpenLookup returns, so index 3 is the lookup and index 4 the first
                   ' InputBox.
                   prompts.AddRange(UI.OpenLookup(main.txtTumorSize, Sub(f)
                                                                         Dim lookup As CSLookup = f
                                                                         ' Row 1 of the tumor size table is a range row, and
                                                                         ' picking it opens an InputBox.
                                                                         UI.Pick(lookup, 1)
                                                                     End Sub,
                                                                     Sub(f) prompts.Add(UI.Answer(f, "25")),
                                                                     Sub(f) prompts.Add(UI.Answer(f, "995")),
                                                                     Sub(f) prompts.Add(UI.Answer(f, "025"))))
                   field = main.txtTumorSize.Text
               End Sub)
        ' 25 is refused as two digits long and 995 is refused too; 025 is the first accepted
        ' answer.
        Assert.Equal("025", field)
        Assert.Equal("", prompts(0))
        ' Each later box opens holding the refusal text, which Answer returns as the text the box
        ' already had.
        Assert.Equal("Value not in provided range and/or Value must be 3 digits long.", prompts(1))
        Assert.Equal("Value not in provided range and/or Value must be 3 digits long.", prompts(2))
        Assert.Equal("Abstract Plus: ", prompts(4))
    End Sub

    <Fact>
    Public Sub EmptyRangeAnswerLeavesTheFieldAsItWas()
        Dim field As String = Nothing, open As Boolean
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   main.txtTumorSize.Text = "010"
                   UI.OpenLookup(main.txtTumorSize, Sub(f)
                                                        Dim lookup As CSLookup = f
                                                        UI.Pick(lookup, 1)
                                                        ' After an empty answer the lookup is still open, so
                                                        ' the step closes it.
                                                        open = lookup.Visible
                                                        lookup.Close()
                                                    End Sub,
                                                    Sub(f) UI.Answer(f, ""))
                   field = main.txtTumorSize.Text
               End Sub)
        Assert.Equal("010", field)
        Assert.True(open)
    End Sub

    <Theory>
    <InlineData("", "8500", "Missing information: You must Enter a Primary Site to run Collaborative Stage.")>
    <InlineData("C509", "", "Missing information: You must Enter a Histologic Type to run Collaborative Stage.")>
    <InlineData("C619", "8500", "Error with Site or Histology: Invaild Site and Histology combination.")>
    Public Sub MissingOrUnknownSiteAndHistologyGiveOneMessageAndNoLookup(ByVal site As String, ByVal histology As String, ByVal message As String)
        Dim seen As List(Of String) = Nothing
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main(site, histology)
                   ' With no steps, each dialog is closed as it appears, and Seen must hold only
                   ' the one message, so the lookup never opened.
                   seen = UI.OpenLookup(main.txtExtension)
               End Sub)
        Assert.Equal({message}, seen)
    End Sub

    <Fact>
    Public Sub SiteThatNeedsADiscriminatorResolvesThroughItsTable()
        Dim title As String = Nothing
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C199", "8500")
                   UI.OpenLookup(main.txtExtension, Sub(f)
                                                        ' The title shows the schema this site resolved to.
                                                        title = CType(f, CSLookup).txtSchema.Text
                                                        f.Close()
                                                    End Sub)
               End Sub)
        Assert.Equal("Rectum - CS Extension", title)
    End Sub
End Class
