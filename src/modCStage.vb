' Wraps a native Collaborative Stage library (csdllVB.dll) through Declare imports, keeps one
' shared datacard in g_card, and turns the library's output into strings, DataViews and a lookup
' dialog. GetSchemaNumber turns a site and histology into a schema number, following an other-site
' pointer when needed, and sets g_InvalidSchema, which callers read straight after it. GetLookup,
' GetNotes, GetFootnotes, GetTableTitle and GetTableSubTitle fill space-padded String buffers
' through the library, cut them at the first null with TrimNulls, and build text or tables from
' them. CSLookupTableValues stacks those pieces down the CSLookup form and shows it modally. The
' datacard's ErrorCode is a bitmask that SummarizeErrorCode and GetErrorMessage turn into readable
' lines.
Imports System.Runtime.InteropServices

Public Module modCStage

    ''' <summary>
    ''' ANSI SendMessage with an integer wParam and a pointer lParam. It is used only with
    ''' EM_GETLINECOUNT, which ignores both parameters and returns how many lines an edit control
    ''' shows for its current text and width.
    ''' </summary>
    Public Declare Function SendMessageINT Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    ' Parameter Constants
    Public Const EM_GETLINECOUNT = &HBA
    ''' <summary>
    ''' Each string output function takes a String buffer that the caller fills first, together with
    ''' that buffer's length, and the library writes a null-terminated result into it. The Integer
    ''' results are status codes, and callers compare them with AOK where they check them at all.
    ''' </summary>
    Public Declare Function CStage_VB_get_version Lib "csdllVB.dll" (ByVal version As String, ByVal l As Integer) As Integer
    ''' <summary>
    ''' GetSchemaNumber treats any schema result above g_NumberSchemas as an other-site pointer.
    ''' That count must therefore be stored in g_NumberSchemas before any lookup, or valid schema
    ''' numbers would be taken for pointers.
    ''' </summary>
    Public Declare Function CStage_VB_get_number_of_schemas Lib "csdllVB.dll" () As Short
    ''' <summary>
    ''' GetSchemaNumber reads a negative result as "no schema for this combination" and a result
    ''' above g_NumberSchemas as a packed other-site pointer. It passes the discriminator as 20
    ''' spaces on the first call.
    ''' </summary>
    Public Declare Function CStage_VB_get_schema_number Lib "csdllVB.dll" (ByVal site As String, ByVal hist As String, ByVal discriminator As String) As Integer
    Public Declare Function CStage_VB_get_schema_name Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal schemaname As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_number_of_tables Lib "csdllVB.dll" (ByVal schema_number As Integer) As Integer
    Public Declare Function CStage_VB_get_number_of_rows Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer) As Integer
    Public Declare Function CStage_VB_get_timestamp Lib "csdllVB.dll" (ByVal timestamp As String, ByVal length As Integer) As Integer
    ''' <summary>
    ''' The datacard goes by reference, so the library reads the input fields and writes the derived
    ''' fields, ErrorCode and messages back into the same structure.
    ''' </summary>
    Public Declare Function CStage_VB_calculate Lib "csdllVB.dll" (ByRef dc As tDatacard) As Integer
    Public Declare Function CStage_VB_code_is_valid Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal code_cell_number As Integer, ByVal code As String) As Integer
    Public Declare Function CStage_VB_get_table_pattern Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal pattern As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_description_string Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal row_number As Integer, ByVal descrip As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_code_string Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal row_number As Integer, ByVal code_cell_number As Integer, ByVal code As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_number_of_notes Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer) As Integer
    Public Declare Function CStage_VB_get_table_note Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal note_number As Integer, ByVal note As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_number_of_footnotes Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer) As Integer
    Public Declare Function CStage_VB_get_table_footnote Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal footnote_number As Integer, ByVal footnote As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_display_code Lib "csdllVB.dll" (ByVal list_number As Integer, ByVal storage_code As String, ByVal code As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_table_title Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal tabletitle As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_table_subtitle Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal tablesubtitle As String, ByVal length As Integer) As Integer
    ''' <summary>
    ''' Copies between a NAACCR record string and the datacard structure. The two functions take
    ''' their arguments in opposite order, with the destination first.
    ''' </summary>
    Public Declare Function CStage_VB_move_naaccr_to_datacard Lib "csdllVB.dll" (ByRef dc As tDatacard, ByVal naaccr_buffer As String) As Integer
    Public Declare Function CStage_VB_move_datacard_to_naaccr Lib "csdllVB.dll" (ByVal naaccr_buffer As String, ByRef dc As tDatacard) As Integer
    Public Declare Function CStage_VB_get_code_col_header Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal column_number As Integer, ByVal colheader As String, ByVal length As Integer) As Integer
    Public Declare Function CStage_VB_get_descrip_col_header Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer, ByVal colheader As String, ByVal length As Integer) As Integer
    ''' <summary>
    ''' Both flag arguments go by reference, so the library writes the input check results back into
    ''' the caller's Integers.
    ''' </summary>
    Public Declare Function CStage_VB_validate_inputs Lib "csdllVB.dll" (ByVal schema_number As Integer, ByRef dc As tDatacard, ByRef input_flags As Integer, ByRef ssf_flags As Integer) As Integer
    Public Declare Function CStage_VB_get_table_usage Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer) As Integer
    Public Declare Function CStage_VB_get_table_currency Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer) As Integer
    Public Declare Function CStage_VB_get_table_role Lib "csdllVB.dll" (ByVal schema_number As Integer, ByVal table_number As Integer) As Integer
    Public Declare Function CStage_VB_clear_datacard Lib "csdllVB.dll" (ByRef dc As tDatacard) As Integer
    ''' <summary>
    ''' Upper bound for real schema numbers, used by GetSchemaNumber to tell schemas from other-site
    ''' pointers.
    ''' </summary>
    Public g_NumberSchemas As Integer
    ''' <summary>
    ''' GetSchemaNumber resets this to False on every call before it checks, so it describes only
    ''' the latest lookup. getSchemaName(site, hist) also clears it after its own lookup.
    ''' </summary>
    Public g_InvalidSchema As Boolean 'indicates this site/hist combination has no schema in this version
    ''' <summary>
    ''' The one datacard that DataCard, GetErrorMessage, GetMessage and GetError all share.
    ''' Assigning the structure copies its fields, but its Char array fields still refer to the same
    ''' arrays.
    ''' </summary>
    Public g_card As tDatacard

    ''' <summary>
    ''' These values match the list numbers GetCSDescription passes to CStage_VB_get_display_code.
    ''' They run 1 to 9 for the AJCC6 and summary stage fields and 10 to 13 for the AJCC7 ones,
    ''' which GetCSDescription passes for the AJCC7 items.
    ''' </summary>
    Public Enum eeDerivedTable
        AJCC_T = 1
        AJCC_N = 2
        AJCC_M = 3
        AJCC_STAGE = 4
        SS1977 = 5
        SS2000 = 6
        AJCC_T_DESCR = 7
        AJCC_N_DESCR = 8
        AJCC_M_DESCR = 9
        AJCC7_T = 10
        AJCC7_N = 11
        AJCC7_M = 12
        AJCC7_STAGE = 13
        ''' <summary>
        ''' Because these reuse 7 to 9, converting 7 back to a name gives the first member declared
        ''' with that value. GetCSDescription has no Case for the AJCC7 description item numbers
        ''' 3402, 3412 and 3422.
        ''' </summary>
        AJCC7_T_DESCR = 7
        AJCC7_N_DESCR = 8
        AJCC7_M_DESCR = 9
    End Enum
    ''' <summary>
    ''' These item numbers are the Case keys in GetCSDescription, which maps each one to an
    ''' eeDerivedTable list number.
    ''' </summary>
    Public Const Derived_AJCC_T_FIELD = 2940 'naaccr item numbers for derived fields in the datacard
    Public Const Derived_AJCC_N_FIELD = 2960
    Public Const Derived_AJCC_M_FIELD = 2980
    Public Const Derived_AJCC_STAGE_FIELD = 3000
    Public Const Derived_SS1977_FIELD = 3010
    Public Const Derived_SS2000_FIELD = 3020
    Public Const Derived_AJCC_T_DESCR_FIELD = 2950
    Public Const Derived_AJCC_N_DESCR_FIELD = 2970
    Public Const Derived_AJCC_M_DESCR_FIELD = 2990
    Public Const Derived_AJCC7_T_FIELD = 3400 'naaccr item numbers for derived fields in the datacard
    Public Const Derived_AJCC7_N_FIELD = 3410
    Public Const Derived_AJCC7_M_FIELD = 3420
    Public Const Derived_AJCC7_STAGE_FIELD = 3430
    Public Const Derived_AJCC7_T_DESCR_FIELD = 3402
    Public Const Derived_AJCC7_N_DESCR_FIELD = 3412
    Public Const Derived_AJCC7_M_DESCR_FIELD = 3422

    ''' <summary>
    ''' Get and Set both go straight to g_card, so a card stored here is the one the error and
    ''' message helpers read.
    ''' </summary>
    Public Property DataCard() As tDatacard
        Set(ByVal value As tDatacard)
            g_card = value
        End Set
        Get
            DataCard = g_card
        End Get
    End Property

    'error codes
    Public Const AOK As Short = 0 'means No error
    ''' <summary>
    ''' ErrorCode is a bitmask. Bit 0 (1) flags a nonfatal message, bits 1 to 7 cover AJCC6 and its
    ''' evals, bits 8 to 11 SEER 77, bits 12 to 15 SEER 2000, bits 16 to 19 schema selection, and
    ''' bits 20 to 26 AJCC7. SummarizeErrorCode ignores bit 0.
    ''' </summary>
    Public Const NONFAILMSG As Short = 1
    Public Const EXTAJCCFAIL As Short = 2
    Public Const NODESAJCCFAIL As Short = 4
    Public Const METSAJCCFAIL As Short = 8
    Public Const EXTEVALFAIL As Short = 16
    Public Const NODESEVALFAIL As Short = 32
    Public Const METSEVALFAIL As Short = 64
    Public Const STAGEAJCCFAIL As Short = 128
    ''' <summary>
    ''' Group masks are Or-ed single bits. TNMAJCCFAIL is 2 Or 4 Or 8 = 14, AJCCFAIL is 14 Or 128 =
    ''' 142, EVALSFAIL is 16 Or 32 Or 64 = 112, and TNMorEVALSFAIL is 14 Or 112 = 126.
    ''' </summary>
    Public Const TNMAJCCFAIL As Short = EXTAJCCFAIL Or NODESAJCCFAIL Or METSAJCCFAIL
    Public Const AJCCFAIL As Short = TNMAJCCFAIL Or STAGEAJCCFAIL
    Public Const EVALSFAIL As Short = EXTEVALFAIL Or NODESEVALFAIL Or METSEVALFAIL
    Public Const TNMorEVALSFAIL As Short = TNMAJCCFAIL Or EVALSFAIL
    Public Const EXT77FAIL As Short = 256
    Public Const NODES77FAIL As Short = 512
    Public Const METS77FAIL As Short = 1024
    Public Const STAGE77FAIL As Short = 2048
    Public Const TNM77FAIL As Short = EXT77FAIL Or NODES77FAIL Or METS77FAIL
    Public Const SEER77FAIL As Short = TNM77FAIL Or STAGE77FAIL
    Public Const EXT2000FAIL As Short = 4096
    Public Const NODES2000FAIL As Short = 8192
    Public Const METS2000FAIL As Short = 16384
    ''' <summary>
    ''' 32768 is one past the largest Short value (32767), so this bit and SEER2000FAIL, which
    ''' contains it, are declared as Integer.
    ''' </summary>
    Public Const STAGE2000FAIL As Integer = 32768
    Public Const TNM2000FAIL As Short = EXT2000FAIL Or NODES2000FAIL Or METS2000FAIL
    Public Const SEER2000FAIL As Integer = TNM2000FAIL Or STAGE2000FAIL
    ''' <summary>
    ''' Each of these holds the two eval bits other than the one for its own letter. For example
    ''' TorEFAIL is 32 Or 64 = 96, which leaves out EXTEVALFAIL (16).
    ''' </summary>
    Public Const TorEFAIL As Short = NODESEVALFAIL Or METSEVALFAIL
    Public Const NorEFAIL As Short = EXTEVALFAIL Or METSEVALFAIL
    Public Const MorEFAIL As Short = EXTEVALFAIL Or NODESEVALFAIL
    ''' <summary>
    ''' These untyped constants take Integer from their literals. None of the schema selection bits
    ''' 65536 to 524288 is part of CSTAGEFAIL, so SummarizeErrorCode reports nothing for them.
    ''' </summary>
    Public Const SITEFAIL = 65536
    Public Const HISTFAIL = 131072
    Public Const DISCRIMINATORFIAL = 262144
    Public Const VERSIONFAIL = 524288
    Public Const SITEorHISTFAIL = SITEFAIL Or HISTFAIL
    ''' <summary>
    ''' Combined schema selection mask: 65536 Or 131072 Or 262144 Or 524288 = 983040.
    ''' </summary>
    Public Const SCHEMASLECTIONFAIL = SITEorHISTFAIL Or DISCRIMINATORFIAL Or VERSIONFAIL
    ''' <summary>
    ''' The AJCC7 bits run from 2^20 to 2^26, above the schema selection bits, so they never overlap
    ''' the AJCC6 or SEER masks.
    ''' </summary>
    Public Const EXTAJCC7FAIL = 1048576
    Public Const NODESAJCC7FAIL = 2097152
    Public Const METSAJCC7FAIL = 4194304
    Public Const EXTEVALAJCC7FAIL = 8388608
    Public Const NODESEVALAJCC7FAIL = 16777216
    Public Const METSEVALAJCC7FAIL = 33554432
    Public Const STAGEAJCC7FAIL = 67108864
    Public Const TNMAJCC7FAIL = EXTAJCC7FAIL Or NODESAJCC7FAIL Or METSAJCC7FAIL
    Public Const AJCC7FAIL = TNMAJCC7FAIL Or STAGEAJCC7FAIL
    Public Const EVALS7FAIL = EXTEVALAJCC7FAIL Or NODESEVALAJCC7FAIL Or METSEVALAJCC7FAIL
    Public Const TNM7orEVALS7FAIL = TNMAJCC7FAIL Or EVALS7FAIL
    ''' <summary>
    ''' Every staging failure bit from all groups, leaving out bit 0 and the schema selection bits.
    ''' SummarizeErrorCode writes nothing unless one of these bits is set.
    ''' </summary>
    Public Const CSTAGEFAIL = SEER2000FAIL Or SEER77FAIL Or AJCCFAIL Or AJCC7FAIL Or EVALSFAIL Or EVALS7FAIL

    'Structure of a normalized table used by the field code module
    '   sizes are defined in c dll
    Public Const SIZ = 1, EXT = 2, EXTEVAL = 3, NODES = 4, LNEVAL = 5, LNPOS = 6, LNEXAM = 7, METS = 8,
    METSEVAL = 9, SSF1 = 10, SSF2 = 11, _
    SSF3 = 12, SSF4 = 13, SSF5 = 14, SSF6 = 15, SSF7 = 16, SSF8 = 17, SSF9 = 18, SSF10 = 19, SSF11 = 20, SSF12 = 21, _
    SSF13 = 22, SSF14 = 23, SSF15 = 24, SSF16 = 25, SSF17 = 26, SSF18 = 27, SSF19 = 28, SSF20 = 29, SSF21 = 30, SSF22 = 31, SSF23 = 32, SSF24 = 33, SSF25 = 34

    'Values for table usage based on attribute role
    Public Const ATTRROLE_INPUT = 0
    Public Const ATTRROLE_HISTOINC = 1
    Public Const ATTRROLE_HISTOEXC = 2
    Public Const ATTRROLE_STAGE = 3
    Public Const ATTRROLE_EXTRA = 4

    'cs_info.what values
    Public Const CS_NOCOMPUTE As Short = 0
    Public Const CS_COMPUTEAJCC As Short = 4
    Public Const CS_COMPUTESEER77 As Short = 1 'staging12
    Public Const CS_COMPUTESEER2000 As Short = 2 'staging13

    ''' <summary>
    ''' Builds one line per set bit, going from group masks down to single bits, so a group heading
    ''' always comes before its details. Example: 4098 (2 Or 4096) gives the failure heading, the
    ''' AJCC6 TNM lines and "T lookup failed.", then the SEER 2000 lines and "Extension lookup for
    ''' SEER 2000 failed." With no CSTAGEFAIL bit, str is never assigned and the result is Nothing,
    ''' which VB string comparisons treat as equal to "".
    ''' </summary>
    Public Function SummarizeErrorCode(ByVal errcode As Long) As String
        Dim str As String
        If (errcode And CSTAGEFAIL) Then
            str = str & "There was a Collaborative Stage Failure." & vbCrLf
            ' Each If tests a nonzero And result. With Option Strict Off, a nonzero Long counts as
            ' True.
            If (errcode And TNMorEVALSFAIL) Then
                If (errcode And AJCCFAIL) Then
                    str = str & "The AJCC6 TNM or Stage Group calculation failed." & vbCrLf
                    If (errcode And TNMAJCCFAIL) Then
                        str = str & "The lookup of T, N, or M for AJCC6 failed." & vbCrLf
                        If (errcode And EXTAJCCFAIL) Then
                            str = str & "T lookup failed." & vbCrLf
                        End If
                        If (errcode And NODESAJCCFAIL) Then
                            str = str & "N lookup failed." & vbCrLf
                        End If
                        If (errcode And METSAJCCFAIL) Then
                            str = str & "M lookup failed." & vbCrLf
                        End If
                    End If
                    If (errcode And STAGEAJCCFAIL) Then
                        str = str & "AJCC6 Stage Group lookup failed." & vbCrLf
                    End If
                End If
                If (errcode And EVALSFAIL) Then
                    str = str & "An Eval lookup failed." & vbCrLf
                    If (errcode And EXTEVALFAIL) Then
                        str = str & "T eval lookup failed." & vbCrLf
                    End If
                    If (errcode And NODESEVALFAIL) Then
                        str = str & "N eval lookup failed." & vbCrLf
                    End If
                    If (errcode And METSEVALFAIL) Then
                        str = str & "M eval lookup failed." & vbCrLf
                    End If
                End If
            End If
            ' The AJCC7 block is independent of the AJCC6 block above, so a code with bits in both
            ' groups gets both sets of lines.
            If (errcode And TNM7orEVALS7FAIL) Then
                str = str & "A failure of AJCC7 TNM, Stage Group, or Eval" & vbCrLf
                If (errcode And AJCC7FAIL) Then
                    str = str & "The AJCC7 TNM or Stage Group calculation failed." & vbCrLf
                    If (errcode And TNMAJCC7FAIL) Then
                        str = str & "The lookup of T, N, or M for AJCC7 failed." & vbCrLf
                        If (errcode And EXTAJCC7FAIL) Then
                            str = str & "T lookup failed." & vbCrLf
                        End If
                        If (errcode And NODESAJCC7FAIL) Then
                            str = str & "N lookup failed." & vbCrLf
                        End If
                        If (errcode And METSAJCC7FAIL) Then
                            str = str & "M lookup failed." & vbCrLf
                        End If
                    End If
                    If (errcode And STAGEAJCC7FAIL) Then
                        str = str & "AJCC7 Stage Group lookup failed." & vbCrLf
                    End If
                End If
                If (errcode And EVALS7FAIL) Then
                    str = str & "An AJCC7 Eval lookup failed." & vbCrLf
                    If (errcode And EXTEVALAJCC7FAIL) Then
                        str = str & "T eval lookup failed." & vbCrLf
                    End If
                    If (errcode And NODESEVALAJCC7FAIL) Then
                        str = str & "N eval lookup failed." & vbCrLf
                    End If
                    If (errcode And METSEVALAJCC7FAIL) Then
                        str = str & "M eval lookup failed." & vbCrLf
                    End If
                End If
            End If

            ' The SEER 77 and SEER 2000 blocks are also independent, and each one adds its stage
            ' line after its TNM lines.
            If (errcode And SEER77FAIL) Then
                str = str & "Something in the SEER Summary Stage 77 calculation failed." & vbCrLf
                If (errcode And TNM77FAIL) Then
                    str = str & "One or more lookups of TNM for SEER 77 failed." & vbCrLf
                    If (errcode And EXT77FAIL) Then
                        str = str & "Extension lookup for SEER 77 failed." & vbCrLf
                    End If
                    If (errcode And NODES77FAIL) Then
                        str = str & "Lymph nodes lookup for SEER 77 failed." & vbCrLf
                    End If
                    If (errcode And METS77FAIL) Then
                        str = str & "Mets at DX lookup for SEER 77 failed." & vbCrLf
                    End If
                End If
                If (errcode And STAGE77FAIL) Then
                    str = str & "SEER Summary Stage 77 lookup failed." & vbCrLf
                End If
            End If

            If (errcode And SEER2000FAIL) Then
                str = str & "Something in the SEER Summary Stage 2000 calculation failed." & vbCrLf
                If (errcode And TNM2000FAIL) Then
                    str = str & "One or more lookups of TNM for SEER 2000 failed." & vbCrLf
                    If (errcode And EXT2000FAIL) Then
                        str = str & "Extension lookup for SEER 2000 failed." & vbCrLf
                    End If
                    If (errcode And NODES2000FAIL) Then
                        str = str & "Lymph nodes lookup for SEER 2000 failed." & vbCrLf
                    End If
                    If (errcode And METS2000FAIL) Then
                        str = str & "Mets at DX lookup for SEER 2000 failed." & vbCrLf
                    End If
                End If

                If (errcode And STAGE2000FAIL) Then
                    str = str & "SEER Summary Stage 2000 lookup failed." & vbCrLf
                End If
            End If
        End If

        SummarizeErrorCode = str
    End Function

    ''' <summary>
    ''' Reads site and histology from CSMain, then places the title, subtitle, notes, lookup grid
    ''' and footnotes down the CSLookup panel, with iHeight as the running top edge, and opens the
    ''' dialog. A section with nothing to show is hidden and does not move iHeight.
    ''' </summary>
    Public Sub CSLookupTableValues(ByVal iTable As Integer)
        Dim firstCell As DataGridViewCell
        Dim iTableCnt As Integer
        Dim iColCnt As Integer
        ' Starts at 30 px, below the title box placed at Top 5.
        Dim iHeight As Integer = 30
        Dim strSite As String
        Dim strHistology As String
        Dim iWidth As Integer
        Dim intLineCount As Integer
        Dim NotesList As DataView
        Dim LookupList As DataView
        Dim strNotes As String
        Dim strText As String = ""

        ' Both inputs must be non-empty. Otherwise a message is shown and the dialog is never
        ' built.
        strSite = CSMain.txtSite.Text
        If strSite = "" Then
            MessageBox.Show("You must Enter a Primary Site to run Collaborative Stage.", "Missing information", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        strHistology = CSMain.txtHistology.Text
        If strHistology = "" Then
            MessageBox.Show("You must Enter a Histologic Type to run Collaborative Stage.", "Missing information", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' GetTableTitle runs the schema lookup that sets g_InvalidSchema, so the check on the next
        ' lines depends on coming after this call.
        CSLookup.txtSchema.Text = GetTableTitle(strSite, strHistology, iTable)
        CSLookup.txtSchema.Top = 5
        If g_InvalidSchema Then Exit Sub

        strNotes = GetTableSubTitle(strSite, strHistology, iTable)
        If strNotes.Trim <> "" Then
            intLineCount = 0
            ' lblText serves as a measuring control. It gets the section's text and a width, and
            ' EM_GETLINECOUNT on its handle returns the wrapped line count, which is then used to
            ' size the visible box.
            With CSLookup.lblText
                .Text = strNotes
                .Width = 710
                intLineCount = SendMessageINT(.Handle, EM_GETLINECOUNT, 0, 0)
            End With
            With CSLookup.txtMessage
                .Top = iHeight
                .Left = 45
                ' Height is about 14.6 pixels per measured line, rounded into the Integer
                ' property. Example: 3 lines give 43.8, stored as 44, and iHeight then becomes 44
                ' + 15 + 30 = 89.
                .Height = 14.6 * intLineCount
                .Text = strNotes.TrimEnd
                ' Each shown section moves iHeight down by its own height plus a 15 px gap.
                iHeight = .Height + 15 + iHeight
                .Visible = True
                .TabStop = False
            End With
        Else
            CSLookup.txtMessage.Visible = False
        End If

        NotesList = GetNotes(strSite, strHistology, iTable)
        If NotesList.Table.Rows.Count > 0 Then
            For iTableCnt = 0 To (NotesList.Table.Rows.Count - 1)
                ' Rows whose note is DBNull add only the separator. Each note is followed by three
                ' line breaks so notes read as separated paragraphs.
                strText = strText & IIf(IsDBNull(NotesList.Table.Rows(iTableCnt).Item(0)), "", NotesList.Table.Rows(iTableCnt).Item(0)) + vbCrLf + vbCrLf + vbCrLf
            Next iTableCnt
            intLineCount = 0
            With CSLookup.lblText
                .Text = strText
                .Width = 750
                intLineCount = SendMessageINT(.Handle, EM_GETLINECOUNT, 0, 0)
            End With
            With CSLookup.txtNotes
                .Top = iHeight
                .Left = 5
                ' Long notes (40 lines or more) get 14.8 pixels per line instead of 14.6. For 40
                ' lines that is 592 pixels instead of 584.
                If intLineCount > 39 Then
                    .Height = 14.8 * intLineCount
                Else
                    .Height = 14.6 * intLineCount
                End If
                ' The trailing line break that TrimEnd removed is put back, as a single vbCrLf.
                .Text = strText.TrimEnd & vbCrLf
                .Visible = True
                iHeight = .Height + 15 + iHeight
            End With
        Else
            CSLookup.txtNotes.Visible = False
        End If

        LookupList = GetLookup(strSite, strHistology, iTable)
        If LookupList.Table.Rows.Count > 0 Then
            ' Mono's grid binds its data again, dropping the column widths set below, when its
            ' window is created; reading Handle creates the window before the data is bound.
            Dim hGrid As IntPtr = CSLookup.tblCSLookup.Handle
            CSLookup.tblCSLookup.DataSource = LookupList.Table
            ' Cell (0, 0) exists here because the surrounding If requires at least one row, and
            ' the table always has at least one column.
            firstCell = CSLookup.tblCSLookup.Item(0, 0)
            With CSLookup.tblCSLookup
                .CurrentCell = firstCell
                .AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader)
                .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                .Top = iHeight
                .ReadOnly = True
                .TabIndex = 0
                .StandardTab = True
                .TabStop = True
                ' iHeight moves by the grid's current height. The column widths set below do not
                ' change that height.
                iHeight = .Height + 15 + iHeight
                For iColCnt = 0 To (.Columns.Count - 1)
                    ' The preferred width is only a starting value: every branch below replaces
                    ' it, except for column 1 when the grid has more than six columns, where
                    ' column 1 keeps its preferred width.
                    iWidth = .Item(iColCnt, 0).PreferredSize.Width
                    If iColCnt <> 1 Then
                        ' Every column except column 1 is 60 wide, and column 1 takes the rest.
                        ' Example: a 700-pixel grid with 4 columns gets 60, 490, 60 and 60, a
                        ' total of 670.
                        iWidth = 60
                    ElseIf iColCnt = 1 And .Columns.Count = 2 Then
                        iWidth = (.Width - 90)
                    ElseIf iColCnt = 1 And .Columns.Count = 3 Then
                        iWidth = (.Width - 150)
                    ElseIf iColCnt = 1 And .Columns.Count = 4 Then
                        iWidth = (.Width - 210)
                    ElseIf iColCnt = 1 And .Columns.Count = 5 Then
                        iWidth = (.Width - 270)
                    ElseIf iColCnt = 1 And .Columns.Count = 6 Then
                        iWidth = (.Width - 335)
                    End If
                    .Columns(iColCnt).Width = iWidth
                Next
            End With
        End If

        ' Footnotes are the last section, so iHeight is not moved after them. Each footnote is
        ' followed by two line breaks.
        LookupList = GetFootnotes(strSite, strHistology, iTable)
        strText = ""
        If LookupList.Table.Rows.Count > 0 Then
            For iTableCnt = 0 To (LookupList.Table.Rows.Count - 1)
                strText = strText & IIf(IsDBNull(LookupList.Table.Rows(iTableCnt).Item(0)), "", LookupList.Table.Rows(iTableCnt).Item(0)) + vbCrLf + vbCrLf
            Next iTableCnt
            intLineCount = 0
            With CSLookup.lblText
                .Text = strText
                .Width = 750
                intLineCount = SendMessageINT(.Handle, EM_GETLINECOUNT, 0, 0)
            End With
            With CSLookup.txtFootNotes
                .Top = iHeight
                .Left = 5
                .Height = 14.6 * intLineCount
                .Text = strText.TrimEnd
                .Visible = True
            End With
        Else
            CSLookup.txtFootNotes.Visible = False
        End If
        With CSLookup.CSPanel
            ' Scrolls the panel back to the top so the dialog opens at the title.
            .AutoScrollPosition = New Point(0, 0)
        End With
        ' Modal with CSMain as owner, so this call returns only after the dialog closes.
        CSLookup.ShowDialog(CSMain)
    End Sub

    ''' <summary>
    ''' Maps a NAACCR item number to a display list number and asks the library for the display text
    ''' of a stored code. For example item 3410 maps to AJCC7_N, list 11. An unlisted item number
    ''' leaves the list number at 0. Any status other than AOK gives "".
    ''' </summary>
    Public Function GetCSDescription(ByVal iFieldNo As Integer, ByVal strCode As String) As String
        ' The 150 here must match the length passed to the library below.
        Dim varDesc As New Compatibility.VB6.FixedLengthString(150)
        Dim iField As Integer
        Dim iReturn As Integer
        Select Case iFieldNo
            Case Derived_AJCC_T_FIELD
                iField = eeDerivedTable.AJCC_T
            Case Derived_AJCC_N_FIELD
                iField = eeDerivedTable.AJCC_N
            Case Derived_AJCC_M_FIELD
                iField = eeDerivedTable.AJCC_M
            Case Derived_AJCC_STAGE_FIELD
                iField = eeDerivedTable.AJCC_STAGE
            Case Derived_SS1977_FIELD
                iField = eeDerivedTable.SS1977
            Case Derived_SS2000_FIELD
                iField = eeDerivedTable.SS2000
            Case Derived_AJCC_T_DESCR_FIELD
                iField = eeDerivedTable.AJCC_T_DESCR
            Case Derived_AJCC_N_DESCR_FIELD
                iField = eeDerivedTable.AJCC_N_DESCR
            Case Derived_AJCC_M_DESCR_FIELD
                iField = eeDerivedTable.AJCC_M_DESCR
            Case Derived_AJCC7_T_FIELD
                iField = eeDerivedTable.AJCC7_T
            Case Derived_AJCC7_N_FIELD
                iField = eeDerivedTable.AJCC7_N
            Case Derived_AJCC7_M_FIELD
                iField = eeDerivedTable.AJCC7_M
            Case Derived_AJCC7_STAGE_FIELD
                iField = eeDerivedTable.AJCC7_STAGE
        End Select
        ' An unmapped item number still reaches the library, with list number 0.
        iReturn = CStage_VB_get_display_code(iField, strCode, varDesc.Value, 150)
        If iReturn = AOK Then
            ' The value is returned as the fixed-length string holds it, without TrimNulls or
            ' Trim, unlike the other helpers.
            GetCSDescription = varDesc.Value
        Else
            GetCSDescription = ""
        End If
    End Function

    ''' <summary>
    ''' The buffer and the length passed are both 15 characters. The result is not passed
    ''' through TrimNulls.
    ''' </summary>
    Public Function getVersion() As String
        Dim s As String

        s = Space(15)
        ' The status is discarded, so the 15-character buffer is returned whatever the call
        ' reports.
        CStage_VB_get_version(s, 15)
        getVersion = s
    End Function

    ''' <summary>
    ''' Builds one DataTable row per library row, with code columns and one description column. The
    ''' layout comes from a pattern string that splits on "-" into three counts: the column count is
    ''' their sum and the description sits at position first + 1. Example: pattern "1-1-2" gives 4
    ''' columns with the description in column 2.
    ''' </summary>
    Public Function GetLookup(ByVal strSite As String, ByVal strHistType As String, ByVal iCSTable As Short) As DataView
        Dim varTitle As String = Space(40)
        Dim intStatus As Integer
        Dim intRowCount As Short
        Dim intColCount As Short
        Dim iCodCnt As Integer
        Dim iFldCnt As Integer
        Dim iDescIndex As Short
        Dim iRowCnt As Integer
        Dim iSchemaNum As Integer
        Dim strValue As String
        Dim strDesc As String
        Dim strTmp As String
        Dim strHeader As String
        Dim CSLookupSet As DataView

        ' 20 characters serve the pattern and code buffers, 5000 the descriptions and 40
        ' the headers. Each call passes the matching length.
        strTmp = Space(20)
        strDesc = Space(5000)
        strValue = Space(20)
        strHeader = Space(40)

        iSchemaNum = GetSchemaNumber(strSite, strHistType)
        ' One is added here and subtracted again in the row loop, so rows 1 to n are read.
        intRowCount = CStage_VB_get_number_of_rows(iSchemaNum, iCSTable) + 1
        varTitle = getSchemaName(strSite, strHistType)

        intStatus = CStage_VB_get_table_pattern(iSchemaNum, iCSTable, strTmp, 20)
        Dim arrPattern As Object = Split(TrimNulls(strTmp), "-")
        ' The first three parts must be numeric or CInt throws, and any fourth part is ignored.
        intColCount = CInt(arrPattern(0)) + CInt(arrPattern(1)) + CInt(arrPattern(2))
        iDescIndex = CInt(arrPattern(0)) + 1
        iFldCnt = 1

        Dim dtRows As System.Data.DataTable
        Dim dcColumn As System.Data.DataColumn
        Dim drDetail As System.Data.DataRow


        ' create datatable object "CSLookup"
        dtRows = New DataTable("CSLookup")

        ' programmatically define the data table columns
        For iCodCnt = 1 To intColCount
            ' The description column is named from the library's header. The row fill below writes
            ' to it by the name "Description", so this header must trim to that name; DataTable
            ' name lookup ignores case.
            If iCodCnt = iDescIndex Then
                intStatus = CStage_VB_get_descrip_col_header(iSchemaNum, iCSTable, strHeader, 40)
                dcColumn = New DataColumn(Trim(TrimNulls(strHeader)))
            Else
                ' Code headers are asked for by column position. If the call fails, a generated
                ' name counts code columns only, so a failing third code column is named Code3.
                ' Two columns with the same name make Columns.Add throw.
                intStatus = CStage_VB_get_code_col_header(iSchemaNum, iCSTable, iCodCnt, strHeader, 40) 'get code header
                If intStatus = AOK Then
                    dcColumn = New DataColumn(Trim(TrimNulls(strHeader)))
                Else
                    dcColumn = New DataColumn("Code" & iFldCnt)
                End If
                iFldCnt = iFldCnt + 1
            End If
            dtRows.Columns.Add(dcColumn)
        Next

        ' Create rows and add the data table 
        For iRowCnt = 1 To (intRowCount - 1)
            drDetail = dtRows.NewRow()

            ' Fill the data into the rows.
            For iCodCnt = 1 To intColCount
                If iCodCnt <> iDescIndex Then
                    ' Refilled for each cell so the buffer is again 20 characters long, matching
                    ' the length passed.
                    strValue = Space(20)
                    If iCodCnt < iDescIndex Then
                        intStatus = CStage_VB_get_code_string(iSchemaNum, iCSTable, iRowCnt, iCodCnt, strValue, 20)
                    Else
                        ' After the description, the cell number is one less than the column
                        ' position. With the description in column 2, columns 1, 3 and 4 read code
                        ' cells 1, 2 and 3.
                        intStatus = CStage_VB_get_code_string(iSchemaNum, iCSTable, iRowCnt, iCodCnt - 1, strValue, 20)
                    End If
                    If intStatus = AOK Then
                        strValue = Trim(TrimNulls(strValue))
                        ' Line feeds from the library become CR LF pairs so line breaks show in
                        ' Windows text controls.
                        strValue = Replace(strValue, Chr(10), Chr(13) + Chr(10))
                        ' Column indexes are zero-based, so position iCodCnt goes to index iCodCnt
                        ' - 1. If the status is not AOK, the cell is left DBNull.
                        drDetail(iCodCnt - 1) = Trim(strValue)
                    End If
                Else
                    strDesc = Space(5000)
                    intStatus = CStage_VB_get_description_string(iSchemaNum, iCSTable, iRowCnt, strDesc, 5000)
                    If intStatus = AOK Then
                        strDesc = Trim(TrimNulls(strDesc))
                        strDesc = Replace(strDesc, Chr(10), Chr(13) + Chr(10))
                        drDetail("Description") = Trim(strDesc)
                    End If
                End If
            Next

            ' Insert the row into the data rable.
            dtRows.Rows.Add(drDetail)
            iFldCnt = 1
        Next

        ' Callers use the view's Table to count and read the rows.
        CSLookupSet = New System.Data.DataView(dtRows)
        Return CSLookupSet
    End Function

    Public Function GetNotesCount(ByVal strSite As String, ByVal strHistType As String, ByVal iCSTable As Short) As Integer
        Dim iSchemaNum As Integer
        Dim iNoteCount As Integer

        iSchemaNum = GetSchemaNumber(strSite, strHistType)
        ' Leaving early returns the Integer default 0, so an invalid combination reports no notes.
        If g_InvalidSchema Then Exit Function
        iNoteCount = CStage_VB_get_number_of_notes(iSchemaNum, iCSTable)
        Return iNoteCount
    End Function

    ''' <summary>
    ''' Returns the schema number for a site and histology and sets g_InvalidSchema. On a negative
    ''' library result it shows a message and returns 0, so callers test the flag rather than the
    ''' number.
    ''' </summary>
    Public Function GetSchemaNumber(ByVal strSite As String, ByVal strHistology As String) As Integer
        Dim ret As Integer
        Dim intOtherSite As Integer
        Dim iStatus As Integer
        Dim strDiscriminator As String
        strDiscriminator = Space(20)
        ' The discriminator goes in as 20 spaces on the first lookup.
        ret = CStage_VB_get_schema_number(strSite, strHistology, strDiscriminator)
        g_InvalidSchema = False
        If ret < 0 Then
            g_InvalidSchema = True
            MsgBox("Invaild Site and Histology combination.", MsgBoxStyle.Exclamation, "Error with Site or Histology")
            GetSchemaNumber = 0
            Exit Function
        End If
        If ret > g_NumberSchemas Then 'This item has an other site pointer
            ' An other-site pointer packs a schema number above the low 16 bits and a table number
            ' in them, split here at 65536. For example 196615 gives schema 3 and table
            ' 7. The quotient is rounded when stored in an Integer, so this split holds only while
            ' the table part stays below 32768.
            intOtherSite = ret / 65536
            ' Reads code cell 1 of row 2 in the pointed-to table into the discriminator buffer,
            ' then looks the schema up again with that discriminator. The status of this read is
            ' not checked.
            iStatus = CStage_VB_get_code_string(intOtherSite, ret Mod 65536, 2, 1, strDiscriminator, 20)
            ret = CStage_VB_get_schema_number(strSite, strHistology, strDiscriminator)
        End If
        ' The second lookup's result is returned as it comes, and g_InvalidSchema stays False on
        ' this path.
        GetSchemaNumber = ret
    End Function

    ''' <summary>
    ''' Builds a one-column "Note" table from the library's table notes. The schema is looked up
    ''' here and again inside GetNotesCount, so both lookups must agree.
    ''' </summary>
    Public Function GetNotes(ByVal strSite As String, ByVal strHistType As String, ByVal iCSTable As Short) As DataView
        Dim Notes As DataView
        Dim T As System.Data.DataTable
        Dim C As System.Data.DataColumn
        Dim R As System.Data.DataRow
        Dim iNote As Short
        Dim iSchema As Integer
        Dim strNote As String
        Dim iNotesCnt As Integer

        Try
            iSchema = GetSchemaNumber(strSite, strHistType)
            iNotesCnt = GetNotesCount(strSite, strHistType, iCSTable)
            T = New DataTable
            C = New DataColumn("Note")
            T.Columns.Add(C)
            For iNote = 1 To iNotesCnt
                strNote = Space(5000)
                ' Each note gets a fresh 5000-character buffer, and Len passes that same length.
                ' The library's status is not read.
                CStage_VB_get_table_note(iSchema, iCSTable, iNote, strNote, Len(strNote))
                strNote = TrimNulls(strNote)
                strNote = Replace(strNote, Chr(10), Chr(13) + Chr(10))
                R = T.NewRow
                R("Note") = strNote
                T.Rows.Add(R)
            Next

            Notes = New System.Data.DataView(T)
        Catch ex As Exception

        End Try

        Return Notes
    End Function
    ''' <summary>
    ''' Same shape as GetNotes, with a "Footnote" column. The count comes straight from the library
    ''' for whatever schema number GetSchemaNumber returned, 0 included.
    ''' </summary>
    Public Function GetFootnotes(ByVal strSite As String, ByVal strHistType As String, ByVal iCSTable As Short) As DataView
        Dim T As System.Data.DataTable
        Dim C As System.Data.DataColumn
        Dim R As System.Data.DataRow
        Dim iNote As Short
        Dim iSchema As Integer
        Dim strNote As String
        Dim Notes As DataView
        Dim iNotesCnt As Integer

        iSchema = GetSchemaNumber(strSite, strHistType)
        iNotesCnt = CStage_VB_get_number_of_footnotes(iSchema, iCSTable)
        T = New DataTable
        C = New DataColumn("Footnote")
        T.Columns.Add(C)
        For iNote = 1 To iNotesCnt
            strNote = Space(5000)
            CStage_VB_get_table_footnote(iSchema, iCSTable, iNote, strNote, Len(strNote))
            strNote = TrimNulls(strNote)
            strNote = Replace(strNote, Chr(10), Chr(13) + Chr(10))
            R = T.NewRow
            R("Footnote") = strNote
            T.Rows.Add(R)
        Next

        Notes = New System.Data.DataView(T)
        Return Notes
    End Function

    ''' <summary>
    ''' Overload that takes a schema number directly and does no site or histology lookup. The
    ''' buffer and the length passed are both 50.
    ''' </summary>
    Public Function getSchemaName(ByVal s As Short) As String
        Dim iStatus As Integer
        Dim schemaName As String

        schemaName = Space(50)
        iStatus = CStage_VB_get_schema_name(s, schemaName, 50)
        schemaName = TrimNulls(schemaName)
        Return schemaName
    End Function

    Public Function getSchemaName(ByVal strSite As String, ByVal strHistType As String) As String
        Dim schemaName As String
        Dim iStatus As Integer
        Dim iSchemaNum As Short

        schemaName = Space(50)
        ' The Integer schema number is narrowed into a Short here.
        iSchemaNum = GetSchemaNumber(strSite, strHistType)
        g_InvalidSchema = False
        If iSchemaNum < 0 Then
            MsgBox("Invaild Site and Histology combination.", MsgBoxStyle.Exclamation, "Error with Site or Histology")
            getSchemaName = (schemaName = "")
            Exit Function
        End If
        iStatus = CStage_VB_get_schema_name(iSchemaNum, schemaName, 50)
        schemaName = TrimNulls(schemaName)
        Return schemaName
    End Function

    ''' <summary>
    ''' Cuts a library buffer at its first null character. Example: "AB" followed by a null and "xx"
    ''' gives "AB", a leading null gives "", and no null leaves the string unchanged. NullPos is a
    ''' Short, which covers the buffer sizes used here (at most 5000).
    ''' </summary>
    Public Function TrimNulls(ByVal strValue As String) As String
        Dim NullPos As Short
        Dim strReturn As String = ""

        NullPos = InStr(strValue, Chr(0))
        If NullPos > 1 Then
            strReturn = Left(strValue, NullPos - 1)
        End If
        If NullPos = 1 Then
            strReturn = ""
        End If
        If NullPos = 0 Then
            strReturn = strValue
        End If
        Return strReturn
    End Function

    Public Function GetErrorMessage(ByVal iErrorOption As Integer) As String
        Dim str As String = ""

        ' An ErrorCode of exactly 1 (only the nonfatal message bit) gives "". Any larger code is
        ' summarized, and 0 or a negative code also gives "".
        If g_card.ErrorCode = NONFAILMSG Then
            Return ""
        End If
        If g_card.ErrorCode > NONFAILMSG Then
            ' Bit 0 is ignored by the summary, so a code of 3 lists the same failure lines as a
            ' code of 2.
            str = SummarizeErrorCode(g_card.ErrorCode)
        End If
        Return str
    End Function

    Public Function GetMessage() As String
        ' Turns the whole 3000-character message array into a string, nulls included, without
        ' trimming.
        Return New String(g_card.messages)
    End Function

    Public Function GetError() As Long
        ' ErrorCode is an Integer and is widened to Long here.
        Return g_card.ErrorCode
    End Function

    Public Function GetTableTitle(ByVal Site As String, ByVal Histology As String, ByVal Table As Integer) As String
        Dim TableTitle As String
        Dim iSchema As Integer
        TableTitle = Space(100)
        ' The schema lookup sets g_InvalidSchema, which is checked on the next line.
        iSchema = GetSchemaNumber(Site, Histology)
        If g_InvalidSchema Then Return TableTitle = ""
        CStage_VB_get_table_title(iSchema, Table, TableTitle, 100)
        ' Cut at the first null, then stripped of padding spaces.
        GetTableTitle = Trim(TrimNulls(TableTitle))
    End Function

    Public Function GetTableSubTitle(ByVal Site As String, ByVal Histology As String, ByVal Table As Integer) As String
        Dim TableSubTitle As String
        Dim iSchema As Integer
        TableSubTitle = Space(100)
        iSchema = GetSchemaNumber(Site, Histology)
        If g_InvalidSchema Then Return TableSubTitle = ""
        ' Same 100-character buffer and length as GetTableTitle.
        CStage_VB_get_table_subtitle(iSchema, Table, TableSubTitle, 100)
        GetTableSubTitle = Trim(TrimNulls(TableSubTitle))
    End Function

    ''' <summary>
    ''' Marshaled as a C struct with the fields in declared order, each ByValArray laid out as
    ''' SizeConst single-byte ANSI characters in place. Field order and sizes must match the
    ''' library's structure exactly, because every ByRef call passes this layout.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Public Structure tDatacard
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public hist() As Char 'cs.hist.val c string terminator reqd
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=5)>
        Public site() As Char 'Primary Site cs.site.val
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public diagnosis_year() As Char 'Date of diagnosis Year  Used to set schema in collaborative staging
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)>
        Public csver_original() As Char ' contains the version number from the site database
        Public behav As Char
        Public grade As Char ' Grade of tumor
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public age() As Char ' 2 byes, 0-14 is a year of age, 15-98 101-120 are actual ages, 99 is unknown
        Public lvi As Char '      Lymphatic Vascular Invasion
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public tsize() As Char ' Tumor Size 2 bytes
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ext() As Char 'cs.ext.val       Tumor extension or extent of disease
        Public exteval As Char 'Identifies the method used to determine the extension
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public nodes() As Char ' cs.nodes.val Regional nodes

        Public nodeseval As Char ' Identifies the method used to determine involvement of regional nodes
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)>
        Public lnpos() As Char 'cs.lnpos.val
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)>
        Public lnexam() As Char 'cs.lnexam.val
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)>
        Public mets() As Char 'Distant metastases   
        Public metseval As Char ' Identifies the method used to determine distant metastases

        ''' <summary>
        ''' Site-specific factors 1 to 25, 3 characters each. They follow mets and metseval in the
        ''' same order as the SSF1 to SSF25 indexes (10 to 34).
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf1() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf2() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf3() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf4() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf5() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf6() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf7() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf8() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf9() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf10() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf11() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf12() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf13() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf14() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf15() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf16() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf17() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf18() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf19() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf20() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf21() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf22() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf23() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf24() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public ssf25() As Char
        'AJCC6 and AJCC-7 have the same title/description for M descrip

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public t() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public tdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public n() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public ndescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public m() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public mdescr() As Char

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public ajcc() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public ajcc7_t() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public ajcc7_tdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public ajcc7_n() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public ajcc7_ndescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public ajcc7_m() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public ajcc7_mdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public ajcc7_stage() As Char

        ''' <summary>
        ''' SEER Summary Stage 1977 and 2000 results, 8 characters each, in T, N, M, stage order.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public t77() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public n77() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public m77() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public ss77() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public t2000() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public n2000() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public m2000() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)>
        Public ss2000() As Char
        ''' <summary>
        ''' Storage code fields, 3 characters each for AJCC6 and SEER, and 4 for the AJCC7 T, N, M
        ''' and stage.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_t() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_tdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_n() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ndescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_m() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_mdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ajcc() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public stor_ajcc7_t() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ajcc7_tdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public stor_ajcc7_n() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ajcc7_ndescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public stor_ajcc7_m() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ajcc7_mdescr() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public stor_ajcc7_stage() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ss77() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public stor_ss2000() As Char
        ''' <summary>
        ''' Bitmask decoded by SummarizeErrorCode and returned by GetError and GetErrorMessage.
        ''' </summary>
        Public ErrorCode As Integer
        ''' <summary>
        ''' Message text written by the library, read whole by GetMessage.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3000)>
        Public messages() As Char
    End Structure

End Module
