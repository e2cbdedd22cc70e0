''' <summary>
''' Drives the main form: loading stores the library's schema count in g_NumberSchemas and shows its
''' version, double-clicking a coded field opens that field's code table, and Calculate stages the
''' entered case. btnCalculate_Click builds a tDatacard whose Char arrays are sized from their
''' MarshalAs SizeConst, copies the text boxes into it through Fill, and has CStage_VB_calculate
''' fill in the derived codes. It then stores the card in DataCard and shows CSResults modally, with
''' each derived code turned into text by Describe.
''' </summary>
Public Class CSMain

    Private Sub CSMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs when the form is first shown; StartTests compare this value with a fresh call
        ' to the library.
        g_NumberSchemas = CStage_VB_get_number_of_schemas()
        lblVersion.Text = "Collaborative Stage version " & getVersion()
    End Sub

    ''' <summary>
    ''' Opens the code table of the field double-clicked; the field's Tag holds the table number.
    ''' </summary>
    Private Sub Field_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtTumorSize.DoubleClick, txtExtension.DoubleClick, txtExtensionEval.DoubleClick, txtLymphNodes.DoubleClick, _
        txtNodesEval.DoubleClick, txtNodesPositive.DoubleClick, txtNodesExamined.DoubleClick, txtMetsAtDX.DoubleClick, _
        txtMetsEval.DoubleClick, txtSSF1.DoubleClick, txtSSF2.DoubleClick, txtSSF3.DoubleClick, txtSSF4.DoubleClick, _
        txtSSF5.DoubleClick, txtSSF6.DoubleClick, txtSSF7.DoubleClick, txtSSF8.DoubleClick, txtSSF9.DoubleClick, _
        txtSSF10.DoubleClick, txtSSF11.DoubleClick, txtSSF12.DoubleClick, txtSSF13.DoubleClick, txtSSF14.DoubleClick, _
        txtSSF15.DoubleClick, txtSSF16.DoubleClick, txtSSF17.DoubleClick, txtSSF18.DoubleClick, txtSSF19.DoubleClick, _
        txtSSF20.DoubleClick, txtSSF21.DoubleClick, txtSSF22.DoubleClick, txtSSF23.DoubleClick, txtSSF24.DoubleClick, _
        txtSSF25.DoubleClick
        ' The sender, the text box itself, is stored on the CSLookup default instance before the
        ' table opens; LookupTests show a row picked there ending up in this box.
        CSLookup.sFieldLabel = sender
        ' sender is typed Object, so Tag is read through late binding.
        CSLookupTableValues(sender.Tag)
    End Sub

    ''' <summary>
    ''' Fills a datacard from the fields, has the library calculate it and shows the results.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        ' The card is held boxed as ValueType so that FieldInfo.SetValue below changes this one
        ' boxed copy; an unboxed structure would be boxed afresh on each call and every change
        ' would be lost.
        Dim card As ValueType = New tDatacard
        Dim dc As tDatacard

        ' Every Char array gets exactly its SizeConst elements, all Chr(0) until filled.
        For Each f As System.Reflection.FieldInfo In GetType(tDatacard).GetFields
            If f.FieldType Is GetType(Char()) Then
                ' VB array bounds are upper indexes, so a SizeConst of 5 gives New Char(4), which
                ' has five elements.
                f.SetValue(card, New Char(CType(Attribute.GetCustomAttribute(f, GetType(System.Runtime.InteropServices.MarshalAsAttribute)), System.Runtime.InteropServices.MarshalAsAttribute).SizeConst - 1) {})
            End If
        Next
        ' Unboxing copies the array references into dc, so Fill below writes into the arrays sized
        ' above.
        dc = card
        ' Arrays are reference types, so Fill takes the array ByVal and still writes its
        ' characters into dc.
        Fill(dc.site, txtSite)
        Fill(dc.hist, txtHistology)
        Fill(dc.diagnosis_year, txtYear)
        Fill(dc.csver_original, txtCSVersion)
        Fill(dc.age, txtAge)
        Fill(dc.tsize, txtTumorSize)
        Fill(dc.ext, txtExtension)
        Fill(dc.nodes, txtLymphNodes)
        Fill(dc.lnpos, txtNodesPositive)
        Fill(dc.lnexam, txtNodesExamined)
        Fill(dc.mets, txtMetsAtDX)
        ' Appending vbNullChar makes an empty box give Chr(0) instead of failing on Chars(0); a
        ' longer entry keeps only its first character.
        dc.behav = (txtBehavior.Text & vbNullChar).Chars(0)
        dc.grade = (txtGrade.Text & vbNullChar).Chars(0)
        dc.lvi = (txtLVI.Text & vbNullChar).Chars(0)
        dc.exteval = (txtExtensionEval.Text & vbNullChar).Chars(0)
        dc.nodeseval = (txtNodesEval.Text & vbNullChar).Chars(0)
        dc.metseval = (txtMetsEval.Text & vbNullChar).Chars(0)
        Fill(dc.ssf1, txtSSF1)
        Fill(dc.ssf2, txtSSF2)
        Fill(dc.ssf3, txtSSF3)
        Fill(dc.ssf4, txtSSF4)
        Fill(dc.ssf5, txtSSF5)
        Fill(dc.ssf6, txtSSF6)
        Fill(dc.ssf7, txtSSF7)
        Fill(dc.ssf8, txtSSF8)
        Fill(dc.ssf9, txtSSF9)
        Fill(dc.ssf10, txtSSF10)
        Fill(dc.ssf11, txtSSF11)
        Fill(dc.ssf12, txtSSF12)
        Fill(dc.ssf13, txtSSF13)
        Fill(dc.ssf14, txtSSF14)
        Fill(dc.ssf15, txtSSF15)
        Fill(dc.ssf16, txtSSF16)
        Fill(dc.ssf17, txtSSF17)
        Fill(dc.ssf18, txtSSF18)
        Fill(dc.ssf19, txtSSF19)
        Fill(dc.ssf20, txtSSF20)
        Fill(dc.ssf21, txtSSF21)
        Fill(dc.ssf22, txtSSF22)
        Fill(dc.ssf23, txtSSF23)
        Fill(dc.ssf24, txtSSF24)
        Fill(dc.ssf25, txtSSF25)

        ' The results are read back from dc after this call, so the call must come before the
        ' DataCard assignment and the display below.
        CStage_VB_calculate(dc)
        ' CodesWithoutAFailureBitGiveNoSummary shows GetErrorMessage following DataCard's
        ' ErrorCode, so this assignment has to come before the message line is built.
        DataCard = dc

        With CSResults
            ' Each descriptor is joined to its value with no space, the T, N and M parts are
            ' separated by one space, and two spaces come before the stage, giving for example
            ' "pT2 cN0 cM0  Stage IIA" in CalculateTests.
            .txtAJCC.Text = Describe(Derived_AJCC_T_DESCR_FIELD, dc.stor_tdescr) & Describe(Derived_AJCC_T_FIELD, dc.stor_t) & " " & _
                Describe(Derived_AJCC_N_DESCR_FIELD, dc.stor_ndescr) & Describe(Derived_AJCC_N_FIELD, dc.stor_n) & " " & _
                Describe(Derived_AJCC_M_DESCR_FIELD, dc.stor_mdescr) & Describe(Derived_AJCC_M_FIELD, dc.stor_m) & "  Stage " & _
                Describe(Derived_AJCC_STAGE_FIELD, dc.stor_ajcc)
            ' AJCC7 shares the AJCC6 descriptor lists.
            .txtAJCC7.Text = Describe(Derived_AJCC_T_DESCR_FIELD, dc.stor_ajcc7_tdescr) & Describe(Derived_AJCC7_T_FIELD, dc.stor_ajcc7_t) & " " & _
                Describe(Derived_AJCC_N_DESCR_FIELD, dc.stor_ajcc7_ndescr) & Describe(Derived_AJCC7_N_FIELD, dc.stor_ajcc7_n) & " " & _
                Describe(Derived_AJCC_M_DESCR_FIELD, dc.stor_ajcc7_mdescr) & Describe(Derived_AJCC7_M_FIELD, dc.stor_ajcc7_m) & "  Stage " & _
                Describe(Derived_AJCC7_STAGE_FIELD, dc.stor_ajcc7_stage)
            ' When the extension code is not in its table, CalculateTests expect this box to be
            ' empty.
            .txtSEER1997.Text = Describe(Derived_SS1977_FIELD, dc.stor_ss77)
            .txtSEER2000.Text = Describe(Derived_SS2000_FIELD, dc.stor_ss2000)
            ' The failure summary comes first, then the library's message with its nulls trimmed;
            ' with no failure bit only the message remains, for example "Schema: Breast" and a
            ' line break.
            .txtMessage.Text = GetErrorMessage(0) & TrimNulls(GetMessage())
            ' This is modal, so the click handler returns only once CSResults is closed.
            .ShowDialog(Me)
        End With
    End Sub

    ''' <summary>
    ''' Copies a field's text into a datacard array, cut to the array's length.
    ''' </summary>
    Private Sub Fill(ByVal Field() As Char, ByVal Source As TextBox)
        ' At most the array's length is copied: "12345" into a three-element array gives "123", an
        ' empty box copies nothing, and any elements left unfilled stay Chr(0).
        Source.Text.CopyTo(0, Field, 0, Math.Min(Source.Text.Length, Field.Length))
    End Sub

    ''' <summary>
    ''' The display text of a storage code that the library wrote into the card.
    ''' </summary>
    Private Function Describe(ByVal iFieldNo As Integer, ByVal StorageCode() As Char) As String
        ' Nulls are trimmed from the code before the lookup and from the description after it;
        ' Trim then strips the surrounding spaces.
        Return Trim(TrimNulls(GetCSDescription(iFieldNo, TrimNulls(New String(StorageCode)))))
    End Function
End Class
