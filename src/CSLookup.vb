''' <summary>
''' Lets the user pick a value from the first column of tblCSLookup, writes it into the TextBox held
''' in sFieldLabel, and then closes the form. A value is chosen by double-clicking a data row or by
''' pressing Enter in the grid, and both go through ReturnSelection. When the chosen value contains
''' a dash, ReturnSelection instead asks for a three-digit number inside that range. The four text
''' boxes and CSPanel use identical keyboard handlers that scroll the panel, so a change to the
''' scrolling keys has to be made in all five.
''' </summary>
Public Class CSLookup

    ''' <summary>
    ''' Receives the chosen value, because ReturnSelection writes its Text, so it has to be set
    ''' before the user makes a choice.
    ''' </summary>
    Public Property sFieldLabel As TextBox

    Private Sub CSLookup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Puts the panel back at its top-left origin as the form closes, so the scrolled offset is
        ' not kept.
        Me.CSPanel.AutoScrollPosition = New Point(0, 0)
    End Sub

    Private Sub CSLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Making CSMain the owner keeps this window above CSMain and minimizes and restores it
        ' along with CSMain.
        Me.Owner = CSMain
    End Sub

    ''' <summary>
    ''' Keys.Next and Keys.Prior are Page Down and Page Up, and they scroll by the same 50 pixels as
    ''' the arrow keys. The AutoScrollPosition getter returns negative offsets, so the current
    ''' position is read from the scroll bars' Value, which is positive: at Value 120, Down sets (h,
    ''' 170). PreviewKeyDown cannot mark the key handled, so the text box still receives it and
    ''' moves its caret as well.
    ''' </summary>
    Private Sub txtNotes_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtNotes.PreviewKeyDown
        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value + 50)
        ElseIf e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value - 50)
        ElseIf e.KeyCode = Keys.Home Or (e.Control And e.KeyCode = Keys.Home) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ElseIf e.KeyCode = Keys.End Or (e.Control And e.KeyCode = Keys.End) Then
            ' End asks for a vertical offset equal to the whole content height, which is beyond
            ' the last scrollable position.
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, CSPanel.DisplayRectangle.Height)
        End If
    End Sub

    Private Sub txtMessage_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtMessage.PreviewKeyDown
        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value + 50)
        ElseIf e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value - 50)
        ElseIf e.KeyCode = Keys.Home Or (e.Control And e.KeyCode = Keys.Home) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ElseIf e.KeyCode = Keys.End Or (e.Control And e.KeyCode = Keys.End) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, CSPanel.DisplayRectangle.Height)
        End If
    End Sub

    Private Sub txtFootNotes_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtFootNotes.PreviewKeyDown
        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value + 50)
        ElseIf e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value - 50)
        ElseIf e.KeyCode = Keys.Home Or (e.Control And e.KeyCode = Keys.Home) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ElseIf e.KeyCode = Keys.End Or (e.Control And e.KeyCode = Keys.End) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, CSPanel.DisplayRectangle.Height)
        End If
    End Sub

    Private Sub txtSchema_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtSchema.PreviewKeyDown
        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value + 50)
        ElseIf e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value - 50)
        ElseIf e.KeyCode = Keys.Home Or (e.Control And e.KeyCode = Keys.Home) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ElseIf e.KeyCode = Keys.End Or (e.Control And e.KeyCode = Keys.End) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, CSPanel.DisplayRectangle.Height)
        End If
    End Sub

    ''' <summary>
    ''' Same key handling as the text boxes, for when the panel itself has focus.
    ''' </summary>
    Private Sub CSPanel_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles CSPanel.PreviewKeyDown
        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value + 50)
        ElseIf e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(CSPanel.HorizontalScroll.Value, CSPanel.VerticalScroll.Value - 50)
        ElseIf e.KeyCode = Keys.Home Or (e.Control And e.KeyCode = Keys.Home) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ElseIf e.KeyCode = Keys.End Or (e.Control And e.KeyCode = Keys.End) Then
            Me.CSPanel.AutoScrollPosition = New System.Drawing.Point(0, CSPanel.DisplayRectangle.Height)
        End If
    End Sub

    ''' <summary>
    ''' Returns the current row, which the double-click has made the clicked one. A header
    ''' double-click (row -1) returns nothing.
    ''' </summary>
    Private Sub tblCSLookup_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tblCSLookup.CellDoubleClick
        If e.RowIndex >= 0 Then ReturnSelection()
    End Sub


    ''' <summary>
    ''' Enter returns the current row, just as a double-click on a data row does.
    ''' </summary>
    Private Sub tblCSLookup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tblCSLookup.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReturnSelection()
        End If
    End Sub

    ''' <summary>
    ''' Reads the first cell of the grid's current row, asks for a number when that cell holds a
    ''' range, writes the result into sFieldLabel and closes the form. With an empty grid,
    ''' sSelection stays Nothing, InStr finds no dash, and the field is given empty text.
    ''' </summary>
    Private Sub ReturnSelection()
        Dim sSelection As String = Nothing
        Dim PromptErr As String = Nothing
        Dim sMessage As String


        If Me.tblCSLookup.RowCount > 0 Then
            ' Concatenating "" turns a Nothing or DBNull cell into an empty string.
            sSelection = Me.tblCSLookup.CurrentRow.Cells.Item(0).Value & ""
        End If

        If InStr(sSelection, "-") Then  'Possible value range, validate range
            sMessage = "Please enter a value between " & sSelection
            ' For "050-120", vRange holds "050" and "120", and only the first two parts are used.
            Dim vRange As Object = Split(sSelection, "-")

            ' Bounds are compared as strings, not numbers, so the check is only numeric when the
            ' typed value and both bounds have the same width, e.g. "050" to "120". Typing "75",
            ' "0a5" or "050 " fails the three-digit test.
            Do
                ' After the first try, the error text is passed as the default response, so it
                ' appears prefilled in the input box. If left as is, it fails the three-digit test
                ' and the prompt repeats.
                sSelection = InputBox(sMessage, "Abstract Plus", PromptErr)
                PromptErr = "Value not in provided range and/or Value must be 3 digits long."
                ' Cancel or an empty answer leaves the form open and the field unchanged.
                If sSelection.Length = 0 Then
                    Exit Sub
                End If
            Loop Until sSelection >= vRange(0) And sSelection <= vRange(1) And sSelection Like "###"
        End If

        Me.sFieldLabel.Text = sSelection

        ' Only reached once a value is accepted, so a cancelled range prompt leaves the user in
        ' the lookup to pick again.
        Me.Close()

    End Sub

    Private Sub txtMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged

    End Sub

    Private Sub txtSchema_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSchema.TextChanged

    End Sub
End Class
