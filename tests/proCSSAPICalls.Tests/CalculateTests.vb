''' <summary>
''' Checks the Calculate path end to end, along with the failure-summary helpers. The Calculate
''' helper runs on the UI worker thread, enters a case in the Breast schema on the main form and
''' clicks Calculate. A Dialogs step answers the modal CSResults: it copies the five boxes, clicks
''' Close and checks that they are empty. The theory feeds SummarizeErrorCode combinations of
''' failure bits and compares the lines it returns.
''' </summary>
Public Class CalculateTests
    ''' <summary>
    ''' Enters a case on the main form, presses Calculate and gives what CSResults showed, one
    ''' line a box, and whether Close cleared them all.
    ''' </summary>
    Private Function Calculate(ByVal ext As String, ByVal nodes As String, ByRef cleared As Boolean) As String()
        Dim shown As String() = Nothing
        Dim clear As Boolean
        ' UI.Run blocks until the body has finished on the worker thread and rethrows any
        ' exception from it, so shown and clear are set by the time it returns.
        UI.Run(Sub()
                   Dim main As CSMain = UI.Main("C509", "8500")
                   main.txtExtension.Text = ext
                   main.txtExtensionEval.Text = "3"
                   main.txtLymphNodes.Text = nodes
                   main.txtNodesEval.Text = "0"
                   main.txtMetsAtDX.Text = "00"
                   main.txtMetsEval.Text = "0"
                   ' The Dialogs timer must be running before the click, because PerformClick does
                   ' not return until CSResults has been closed.
                   Using d As New Dialogs(Sub(f)
                                              Dim results As CSResults = f
                                              shown = {results.txtAJCC.Text, results.txtAJCC7.Text, results.txtSEER1997.Text, results.txtSEER2000.Text, results.txtMessage.Text}
                                              results.btnClose.PerformClick()
                                              ' This is read after Close, so clear is True only if
                                              ' closing emptied all five boxes.
                                              clear = (results.txtAJCC.Text & results.txtAJCC7.Text & results.txtSEER1997.Text & results.txtSEER2000.Text & results.txtMessage.Text) = ""
                                          End Sub)
                       main.btnCalculate.PerformClick()
                   End Using
               End Sub)
        ' VB lambdas cannot use a ByRef parameter, so the flag travels through the local clear.
        cleared = clear
        Return shown
    End Function

    <Fact>
    Public Sub CalculateShowsTheStagesOfTheCaseAndCloseClearsThem()
        Dim cleared As Boolean
        ' Extension 200 with nodes 000 gives the same T, N, M and stage text in both AJCC boxes.
        Dim shown As String() = Calculate("200", "000", cleared)
        Assert.Equal({"pT2 cN0 cM0  Stage IIA", "pT2 cN0 cM0  Stage IIA", "L", "L", "Schema: Breast" & vbCrLf}, shown)
        Assert.True(cleared)
        ' Another case, another result: inflammatory carcinoma is distant in 1977, regional in 2000.
        shown = Calculate("700", "200", cleared)
        ' Only the four stage boxes are compared; the message is not checked for this case.
        Assert.Equal({"pT4 cN2 cM0  Stage IIIC", "pT4 cN2 cM0  Stage IIIC", "D", "RN"}, shown.Take(4))
    End Sub

    <Fact>
    Public Sub CodeNotInItsTableShowsTheFailureLines()
        ' Code 123 is not in the extension table, so every extension and stage calculation fails;
        ' Nothing fills the unwanted cleared argument.
        Dim shown As String() = Calculate("123", "000", Nothing)
        Assert.Equal("", shown(2))
        ' The summary lines for the eight failure bits come before the library's own message.
        Assert.Equal(SummarizeErrorCode(EXTAJCCFAIL Or STAGEAJCCFAIL Or EXTAJCC7FAIL Or STAGEAJCC7FAIL Or EXT77FAIL Or STAGE77FAIL Or EXT2000FAIL Or STAGE2000FAIL) &
                     "Schema: Breast" & vbCrLf & "Code '123' is not in the table CS Extension." & vbCrLf, shown(4))
    End Sub

    <Theory>
    <InlineData(EXTAJCCFAIL Or METSAJCCFAIL Or STAGEAJCCFAIL, "There was a Collaborative Stage Failure.|The AJCC6 TNM or Stage Group calculation failed.|The lookup of T, N, or M for AJCC6 failed.|T lookup failed.|M lookup failed.|AJCC6 Stage Group lookup failed.|")>
    <InlineData(EXTEVALFAIL Or METSEVALFAIL, "There was a Collaborative Stage Failure.|An Eval lookup failed.|T eval lookup failed.|M eval lookup failed.|")>
    <InlineData(NODESAJCC7FAIL Or NODESEVALAJCC7FAIL, "There was a Collaborative Stage Failure.|A failure of AJCC7 TNM, Stage Group, or Eval|The AJCC7 TNM or Stage Group calculation failed.|The lookup of T, N, or M for AJCC7 failed.|N lookup failed.|An AJCC7 Eval lookup failed.|N eval lookup failed.|")>
    <InlineData(NODES77FAIL Or STAGE77FAIL, "There was a Collaborative Stage Failure.|Something in the SEER Summary Stage 77 calculation failed.|One or more lookups of TNM for SEER 77 failed.|Lymph nodes lookup for SEER 77 failed.|SEER Summary Stage 77 lookup failed.|")>
    <InlineData(METS2000FAIL Or STAGE2000FAIL, "There was a Collaborative Stage Failure.|Something in the SEER Summary Stage 2000 calculation failed.|One or more lookups of TNM for SEER 2000 failed.|Mets at DX lookup for SEER 2000 failed.|SEER Summary Stage 2000 lookup failed.|")>
    Public Sub SummarizeErrorCodeListsEachGroupsLines(ByVal errcode As Integer, ByVal lines As String)
        ' Each "|" becomes vbCrLf, so every line, the last one included, ends in a line break.
        Assert.Equal(lines.Replace("|", vbCrLf), SummarizeErrorCode(errcode))
    End Sub

    <Fact>
    Public Sub CodesWithoutAFailureBitGiveNoSummary()
        ' Non-failure, site and histology bits on their own give Nothing, not an empty string.
        Assert.Null(SummarizeErrorCode(NONFAILMSG Or SITEFAIL Or HISTFAIL))
        ' tDatacard is a structure, so the copy is changed and then assigned back to DataCard.
        Dim card As tDatacard = DataCard
        card.ErrorCode = NONFAILMSG
        DataCard = card
        ' Through GetErrorMessage the same non-failure bit gives an empty string.
        Assert.Equal("", GetErrorMessage(0))
        card.ErrorCode = NONFAILMSG Or EXTAJCCFAIL
        DataCard = card
        Assert.Contains("T lookup failed.", GetErrorMessage(0))
    End Sub
End Class
