/* Stand-in for csdllVB.dll, the native staging library the program calls; the real one is not to
 * be had here. Built as libcsdllVB.so, it holds only the functions the program calls and a small
 * invented data set: three schemas (Breast, Colon, Rectum), each with code tables 1 (Tumor Size)
 * to 34 (SSF25), and a calculation that derives AJCC 6 and 7 T, N, M and stage group and SEER
 * Summary Stage 1977 and 2000 from the Extension, Nodes and Mets codes by a simple rule.
 * Every function returns 0 (AOK) or non-zero on failure, except the counts. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define SIZ 1
#define EXT 2
#define EXTEVAL 3
#define NODES 4
#define LNEVAL 5
#define LNPOS 6
#define LNEXAM 7
#define METS 8
#define METSEVAL 9
#define SSF1 10
#define SSF25 34
#define NUM_SCHEMAS 3
#define OTHER_SITE 65536

/* modCStage's error flags */
#define NONFAILMSG 1
#define EXTAJCCFAIL 2
#define NODESAJCCFAIL 4
#define METSAJCCFAIL 8
#define EXTEVALFAIL 16
#define NODESEVALFAIL 32
#define METSEVALFAIL 64
#define STAGEAJCCFAIL 128
#define EXT77FAIL 256
#define NODES77FAIL 512
#define METS77FAIL 1024
#define STAGE77FAIL 2048
#define EXT2000FAIL 4096
#define NODES2000FAIL 8192
#define METS2000FAIL 16384
#define STAGE2000FAIL 32768
#define SITEFAIL 65536
#define HISTFAIL 131072
#define DISCRIMINATORFAIL 262144
#define EXTAJCC7FAIL 1048576
#define NODESAJCC7FAIL 2097152
#define METSAJCC7FAIL 4194304
#define EXTEVALAJCC7FAIL 8388608
#define NODESEVALAJCC7FAIL 16777216
#define METSEVALAJCC7FAIL 33554432
#define STAGEAJCC7FAIL 67108864

/* The same fields in the same order as modCStage's tDatacard. */
typedef struct {
    char hist[4], site[5], diagnosis_year[4], csver_original[6], behav, grade, age[3], lvi;
    char tsize[3], ext[3], exteval, nodes[3], nodeseval, lnpos[2], lnexam[2], mets[2], metseval;
    char ssf[25][3];
    char t[12], tdescr[4], n[12], ndescr[4], m[12], mdescr[4], ajcc[12];
    char ajcc7_t[12], ajcc7_tdescr[4], ajcc7_n[12], ajcc7_ndescr[4], ajcc7_m[12], ajcc7_mdescr[4], ajcc7_stage[12];
    char t77[8], n77[8], m77[8], ss77[8], t2000[8], n2000[8], m2000[8], ss2000[8];
    char stor_t[3], stor_tdescr[3], stor_n[3], stor_ndescr[3], stor_m[3], stor_mdescr[3], stor_ajcc[3];
    char stor_ajcc7_t[4], stor_ajcc7_tdescr[3], stor_ajcc7_n[4], stor_ajcc7_ndescr[3], stor_ajcc7_m[4], stor_ajcc7_mdescr[3], stor_ajcc7_stage[4];
    char stor_ss77[3], stor_ss2000[3];
    int ErrorCode;
    char messages[3000];
} datacard_t;

/* A code table. The pattern "a-b-c" gives a code columns, b (= 1) description column, then c code
 * columns; the header and each row hold all columns in that order, split by '|'. */
typedef struct {
    const char *title, *subtitle, *pattern, *header;
    const char *const *rows, *const *notes, *const *footnotes;
} table_t;

static const char *const no_text[] = { NULL };

static const char *const size_rows[] = {
    "000|No mass or tumor found",
    "001-988|001 to 988 millimeters: code the exact size in millimeters",
    "989|989 millimeters or larger",
    "990|Microscopic focus or foci only; no size given",
    "999|Unknown; size not stated in the record", NULL };
static const char *const size_notes[] = {
    "Record the largest dimension of the primary tumor, whether it was measured on the resected specimen or on imaging. Code the size in whole millimeters and round a fraction up to the next whole millimeter.",
    "Do not add up the sizes of separate tumors.", NULL };
static const char *const size_footnotes[] = {
    "A size from the pathology report takes precedence over a size from imaging.", NULL };

static const char *const breast_ext_rows[] = {
    "000|In situ; noninvasive|Tis|Tis|IS|IS",
    "100|Confined to breast tissue, 2 cm or less|T1|T1|L|L",
    "200|Confined to breast tissue, more than 2 cm and not more than 5 cm|T2|T2|L|L",
    "300|Confined to breast tissue, more than 5 cm|T3|T3|L|L",
    "400|Invasion of the chest wall or of the skin|T4|T4|RE|RE",
    "700|Inflammatory carcinoma|T4|T4|D|RE",
    "950|No evidence of primary tumor|T0|T0|U|U",
    "999|Unknown extension; primary tumor cannot be assessed|TX|TX|U|U", NULL };
static const char *const gi_ext_rows[] = {
    "000|In situ; intraepithelial|Tis|Tis|IS|IS",
    "100|Invades the submucosa|T1|T1|L|L",
    "200|Invades the muscularis propria|T2|T2|L|L",
    "400|Invades through the muscularis propria into the subserosa|T3|T3|RE|RE",
    "600|Invades adjacent organs or structures|T4|T4|RE|RE",
    "800|Further contiguous extension|T4|T4|D|RE",
    "950|No evidence of primary tumor|T0|T0|U|U",
    "999|Unknown extension; primary tumor cannot be assessed|TX|TX|U|U", NULL };
static const char *const ext_notes[] = {
    "Code the farthest extension of the primary tumor, whether it was found at surgery or by clinical examination.",
    "Where the record says only that the tumor is confined to the organ, code the lowest code that fits.", NULL };
static const char *const breast_nodes_rows[] = {
    "000|None; no regional lymph node involvement|N0|N0|NONE|NONE",
    "100|Movable axillary lymph nodes|N1|N1|RN|RN",
    "200|Fixed or matted axillary lymph nodes|N2|N2|RN|RN",
    "500|Infraclavicular or supraclavicular lymph nodes|N3|N3|D|RN",
    "999|Unknown; regional nodes cannot be assessed|NX|NX|U|U", NULL };
static const char *const gi_nodes_rows[] = {
    "000|None; no regional lymph node involvement|N0|N0|NONE|NONE",
    "100|One to three regional lymph nodes|N1|N1|RN|RN",
    "200|Four or more regional lymph nodes|N2|N2|RN|RN",
    "999|Unknown; regional nodes cannot be assessed|NX|NX|U|U", NULL };
static const char *const mets_rows[] = {
    "00|No distant metastasis|M0|M0|NONE|NONE",
    "10|Distant lymph nodes|M1|M1|D|D",
    "40|Distant metastasis other than distant nodes|M1|M1|D|D",
    "99|Unknown; distant metastasis cannot be assessed|MX|MX|U|U", NULL };
static const char *const mets_footnotes[] = {
    "Code the metastases known at diagnosis only, not those found later.", NULL };
static const char *const eval_rows[] = {
    "0|No surgical resection; clinical evaluation only|c",
    "1|No surgical resection; invasive diagnostic procedure|c",
    "3|Surgical resection performed; no treatment before it|p",
    "5|Surgical resection after neoadjuvant treatment|y",
    "9|Unknown whether surgery was performed|c", NULL };
static const char *const lnpos_rows[] = {
    "00|All nodes examined are negative",
    "95|Positive aspiration of a lymph node",
    "97|Positive nodes; number not specified",
    "98|No nodes were examined",
    "99|Unknown whether nodes are positive", NULL };
static const char *const lnexam_rows[] = {
    "00|No nodes were examined",
    "90|90 or more nodes were examined",
    "95|No nodes were removed; aspiration performed",
    "96|Regional node sampling; number unknown",
    "99|Unknown whether nodes were examined", NULL };
static const char *const ssf_rows[] = {
    "888|Not applicable for this schema",
    "988|Not applicable: information not collected for this case",
    "999|Unknown", NULL };
static const char *const receptor_rows[] = {
    "010|POS|Positive; elevated",
    "020|NEG|Negative; normal",
    "030|BOR|Borderline; undetermined whether positive or negative",
    "999|UNK|Unknown; not documented in the record", NULL };
static const char *const discriminator_rows[] = {
    "010|Rectosigmoid junction, staged as colon",
    "020|Rectosigmoid junction, staged as rectum", NULL };

#define CODE_DESC "Code|Description"
#define STAGING CODE_DESC "|TNM 6|TNM 7|SS77|SS2000"
static const table_t tumor_size = { "CS Tumor Size", "Revised 12/2026", "1-1-0", CODE_DESC, size_rows, size_notes, size_footnotes };
static const table_t breast_ext = { "CS Extension", "Breast", "1-1-4", STAGING, breast_ext_rows, ext_notes, no_text };
static const table_t gi_ext = { "CS Extension", "", "1-1-4", STAGING, gi_ext_rows, ext_notes, no_text };
static const table_t ext_eval = { "CS Tumor Size/Ext Eval", "", "1-1-1", CODE_DESC "|Staging Basis", eval_rows, no_text, no_text };
static const table_t breast_nodes = { "CS Lymph Nodes", "Breast", "1-1-4", STAGING, breast_nodes_rows, no_text, no_text };
static const table_t gi_nodes = { "CS Lymph Nodes", "", "1-1-4", STAGING, gi_nodes_rows, no_text, no_text };
static const table_t nodes_eval = { "CS Reg Nodes Eval", "", "1-1-1", CODE_DESC "|Staging Basis", eval_rows, no_text, no_text };
static const table_t lnpos = { "Regional Nodes Positive", "", "1-1-0", CODE_DESC, lnpos_rows, no_text, no_text };
static const table_t lnexam = { "Regional Nodes Examined", "", "1-1-0", CODE_DESC, lnexam_rows, no_text, no_text };
static const table_t mets = { "CS Mets at DX", "", "1-1-4", STAGING, mets_rows, no_text, mets_footnotes };
static const table_t mets_eval = { "CS Mets Eval", "", "1-1-1", CODE_DESC "|Staging Basis", eval_rows, no_text, no_text };
static const table_t ssf = { "CS Site-Specific Factor", "", "1-1-0", CODE_DESC, ssf_rows, no_text, no_text };
static const table_t receptor = { "CS Site-Specific Factor 1: Estrogen Receptor Assay", "Breast", "2-1-0", "Code|Result|Description", receptor_rows, no_text, no_text };
static const table_t discriminator = { "CS Site-Specific Factor 25: Schema Discriminator", "", "1-1-0", CODE_DESC, discriminator_rows, no_text, no_text };

typedef struct { const char *name; const table_t *ext, *nodes, *ssf1, *ssf25; } schema_t;
static const schema_t schemas[NUM_SCHEMAS] = {
    { "Breast", &breast_ext, &breast_nodes, &receptor, &ssf },
    { "Colon", &gi_ext, &gi_nodes, &ssf, &discriminator },
    { "Rectum", &gi_ext, &gi_nodes, &ssf, &discriminator } };

/* Display lists 1 to 13 of get_display_code; a storage code is the display's place in its list. */
static const char *const t_list[] = { "TX", "T0", "Tis", "T1", "T2", "T3", "T4", NULL };
static const char *const n_list[] = { "NX", "N0", "N1", "N2", "N3", NULL };
static const char *const m_list[] = { "MX", "M0", "M1", NULL };
static const char *const stage_list[] = { "UNK", "0", "I", "IIA", "IIB", "IIIA", "IIIB", "IIIC", "IV", NULL };
static const char *const ss_list[] = { "U", "IS", "L", "RE", "RN", "D", NULL };
static const char *const descr_list[] = { "c", "p", "y", NULL };
static const char *const *const lists[] = { NULL, t_list, n_list, m_list, stage_list, ss_list, ss_list,
    descr_list, descr_list, descr_list, t_list, n_list, m_list, stage_list };

static int put(char *buffer, int length, const char *text)
{
    if (!buffer || length <= 0)
        return 1;
    snprintf(buffer, length, "%s", text);
    return 0;
}

static const table_t *table_of(int schema, int table)
{
    const schema_t *s;
    if (schema < 1 || schema > NUM_SCHEMAS)
        return NULL;
    s = &schemas[schema - 1];
    switch (table) {
    case SIZ: return &tumor_size;
    case EXT: return s->ext;
    case EXTEVAL: return &ext_eval;
    case NODES: return s->nodes;
    case LNEVAL: return &nodes_eval;
    case LNPOS: return &lnpos;
    case LNEXAM: return &lnexam;
    case METS: return &mets;
    case METSEVAL: return &mets_eval;
    case SSF1: return s->ssf1;
    case SSF25: return s->ssf25;
    }
    return (table >= SSF1 && table < SSF25) ? &ssf : NULL;
}

static int count(const char *const *texts)
{
    int n = 0;
    while (texts[n])
        n++;
    return n;
}

/* Text number `number` (1-based) of a NULL-ended list, or NULL when there is none. */
static const char *nth(const char *const *texts, int number)
{
    return number >= 1 && number <= count(texts) ? texts[number - 1] : NULL;
}

/* Column `column` (0-based) of a '|'-separated row, into out. */
static int column_of(const char *row, int column, char *out, int length)
{
    const char *end;
    for (; column > 0 && row; column--)
        row = (row = strchr(row, '|')) ? row + 1 : NULL;
    if (!row || !out || length <= 0)
        return 1;
    end = strchr(row, '|');
    snprintf(out, length, "%.*s", end ? (int)(end - row) : (int)strlen(row), row);
    return 0;
}

/* The 0-based column of code cell `cell` (1-based; the description is not counted). */
static int cell_column(const table_t *t, int cell)
{
    int before = atoi(t->pattern), described = atoi(strchr(t->pattern, '-') + 1);
    return cell <= before ? cell - 1 : cell - 1 + described;
}

/* A C string from a fixed-width datacard field, without padding. */
static void field(const char *value, int width, char *out)
{
    int n = 0;
    while (n < width && value[n] && value[n] != ' ')
        n++;
    memcpy(out, value, n);
    out[n] = 0;
}

int CStage_VB_get_version(char *version, int l)
{
    return put(version, l, "01.00.00");
}

short CStage_VB_get_number_of_schemas(void)
{
    return NUM_SCHEMAS;
}

/* The schema for a site and histology, a negative number when none fits, or for the rectosigmoid
 * junction (C199) without a known discriminator a pointer: schema * 65536 + the table whose row 2,
 * code cell 1 is the discriminator to pass back. */
int CStage_VB_get_schema_number(char *site, char *hist, char *discriminator)
{
    char s[8] = "", d[8] = "";
    int h = atoi(hist ? hist : "");
    sscanf(site ? site : "", "%7s", s);
    sscanf(discriminator ? discriminator : "", "%7s", d);
    if (strlen(hist ? hist : "") < 4 || h < 8000 || h > 8576)
        return -2;
    if (strncmp(s, "C50", 3) == 0 && strlen(s) == 4)
        return 1;
    if (strncmp(s, "C18", 3) == 0 && strlen(s) == 4)
        return 2;
    if (strcmp(s, "C209") == 0)
        return 3;
    if (strcmp(s, "C199") == 0)
        return strcmp(d, "010") == 0 ? 2 : strcmp(d, "020") == 0 ? 3 : 2 * OTHER_SITE + SSF25;
    return -1;
}

int CStage_VB_get_schema_name(int schema_number, char *schemaname, int length)
{
    if (schema_number < 1 || schema_number > NUM_SCHEMAS)
        return 1;
    return put(schemaname, length, schemas[schema_number - 1].name);
}

int CStage_VB_get_number_of_rows(int schema_number, int table_number)
{
    const table_t *t = table_of(schema_number, table_number);
    return t ? count(t->rows) : 0;
}

int CStage_VB_get_table_pattern(int schema_number, int table_number, char *pattern, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    return t ? put(pattern, length, t->pattern) : 1;
}

/* column_number is the column's place among all columns, the description counted. */
int CStage_VB_get_code_col_header(int schema_number, int table_number, int column_number, char *colheader, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    if (!t || column_number == atoi(t->pattern) + 1)
        return 1;
    return column_of(t->header, column_number - 1, colheader, length);
}

int CStage_VB_get_descrip_col_header(int schema_number, int table_number, char *colheader, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    return t ? column_of(t->header, atoi(t->pattern), colheader, length) : 1;
}

int CStage_VB_get_code_string(int schema_number, int table_number, int row_number, int code_cell_number, char *code, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    const char *row = t ? nth(t->rows, row_number) : NULL;
    return row && code_cell_number >= 1 ? column_of(row, cell_column(t, code_cell_number), code, length) : 1;
}

int CStage_VB_get_description_string(int schema_number, int table_number, int row_number, char *descrip, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    const char *row = t ? nth(t->rows, row_number) : NULL;
    return row ? column_of(row, atoi(t->pattern), descrip, length) : 1;
}

int CStage_VB_get_number_of_notes(int schema_number, int table_number)
{
    const table_t *t = table_of(schema_number, table_number);
    return t ? count(t->notes) : 0;
}

int CStage_VB_get_table_note(int schema_number, int table_number, int note_number, char *note, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    const char *text = t ? nth(t->notes, note_number) : NULL;
    return text ? put(note, length, text) : 1;
}

int CStage_VB_get_number_of_footnotes(int schema_number, int table_number)
{
    const table_t *t = table_of(schema_number, table_number);
    return t ? count(t->footnotes) : 0;
}

int CStage_VB_get_table_footnote(int schema_number, int table_number, int footnote_number, char *footnote, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    const char *text = t ? nth(t->footnotes, footnote_number) : NULL;
    return text ? put(footnote, length, text) : 1;
}

int CStage_VB_get_table_title(int schema_number, int table_number, char *tabletitle, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    char title[100];
    if (!t || !tabletitle || length <= 0)
        return 1;
    if (t == &ssf)
        snprintf(title, sizeof title, "%s %d", t->title, table_number - SSF1 + 1);
    snprintf(tabletitle, length, "%s - %s", schemas[schema_number - 1].name, t == &ssf ? title : t->title);
    return 0;
}

int CStage_VB_get_table_subtitle(int schema_number, int table_number, char *tablesubtitle, int length)
{
    const table_t *t = table_of(schema_number, table_number);
    return t ? put(tablesubtitle, length, t->subtitle) : 1;
}

static int index_of(const char *const *list, const char *display)
{
    int i;
    for (i = 0; list[i]; i++)
        if (strcmp(list[i], display) == 0)
            return i;
    return -1;
}

int CStage_VB_get_display_code(int list_number, char *storage_code, char *code, int length)
{
    char *end;
    long i;
    if (list_number < 1 || list_number > 13 || !storage_code || !*storage_code)
        return 1;
    i = strtol(storage_code, &end, 10);
    if (*end || i < 0 || i >= count(lists[list_number]))
        return 1;
    return put(code, length, lists[list_number][i]);
}

/* The storage code of a display text in list_number, into a field of width characters. */
static void store(int list_number, const char *display, char *out, int width)
{
    int i = index_of(lists[list_number], display);
    if (i >= 0)
        snprintf(out, width, "%0*d", width - 1, i);
}

/* The row of a table whose first code cell is code, or NULL. */
static const char *find_row(const table_t *t, const char *code)
{
    char cell[20];
    int r;
    for (r = 0; t->rows[r]; r++)
        if (column_of(t->rows[r], 0, cell, sizeof cell) == 0 && strcmp(cell, code) == 0)
            return t->rows[r];
    return NULL;
}

static void message(datacard_t *dc, const char *text, const char *code, const char *title)
{
    int used = strlen(dc->messages);
    snprintf(dc->messages + used, sizeof dc->messages - used, text, code, title);
}

/* Looks code up in a table; a miss sets fail and writes a message. */
static const char *look_up(datacard_t *dc, const table_t *t, const char *code, int fail)
{
    const char *row = find_row(t, code);
    if (!row) {
        dc->ErrorCode |= fail;
        message(dc, "Code '%s' is not in the table %s.\r\n", code, t->title);
    }
    return row;
}

/* AJCC stage group from T, N and M: M1 is IV, an unknown part UNK, else by T and N. */
static const char *stage_group(const char *t, const char *n, const char *m)
{
    static const char *const by_score[] = { "0", "I", "IIA", "IIB", "IIIA", "IIIB", "IIIC" };
    int ti = index_of(t_list, t), ni = index_of(n_list, n), score;
    if (strcmp(m, "M1") == 0)
        return "IV";
    if (ti == 0 || ni == 0 || strcmp(m, "MX") == 0)
        return "UNK";
    score = (ti > 2 ? ti - 2 : 0) + ni - 1;
    return by_score[score > 6 ? 6 : score];
}

/* Summary stage from the extension, nodes and mets categories: distant first, then unknown, then
 * the farther of extension and nodes. */
static const char *summary_stage(const char *ext, const char *nodes, const char *mets)
{
    if (strcmp(mets, "D") == 0 || strcmp(nodes, "D") == 0 || strcmp(ext, "D") == 0)
        return "D";
    if (strcmp(ext, "U") == 0 || strcmp(nodes, "U") == 0 || strcmp(mets, "U") == 0)
        return "U";
    return strcmp(nodes, "RN") == 0 && index_of(ss_list, ext) < index_of(ss_list, "RN") ? "RN" : ext;
}

int CStage_VB_calculate(datacard_t *dc)
{
    /* T, N and M: their tables (each one's eval table follows it) and the flags of a failed
     * lookup in each, then in each eval table. */
    static const int tables[3] = { EXT, NODES, METS };
    static const int fails[6] = { EXTAJCCFAIL | EXTAJCC7FAIL | EXT77FAIL | EXT2000FAIL,
        NODESAJCCFAIL | NODESAJCC7FAIL | NODES77FAIL | NODES2000FAIL,
        METSAJCCFAIL | METSAJCC7FAIL | METS77FAIL | METS2000FAIL,
        EXTEVALFAIL | EXTEVALAJCC7FAIL, NODESEVALFAIL | NODESEVALAJCC7FAIL, METSEVALFAIL | METSEVALAJCC7FAIL };
    char site[6], hist[5], disc[4], codes[3][4], evals[3][2] = { "", "", "" }, cell[3][7][12];
    const char *rows[3], *eval;
    const table_t *t;
    int schema, i, c;

    field(dc->site, 5, site);
    field(dc->hist, 4, hist);
    field(dc->ssf[24], 3, disc);
    dc->ErrorCode = 0;
    memset(dc->t, 0, (char *)&dc->ErrorCode - dc->t);
    memset(dc->messages, 0, sizeof dc->messages);
    schema = CStage_VB_get_schema_number(site, hist, disc);
    if (schema < 0 || schema > NUM_SCHEMAS) {
        dc->ErrorCode = schema == -2 ? HISTFAIL : schema < 0 ? SITEFAIL : DISCRIMINATORFAIL;
        message(dc, schema == -2 ? "Histology '%s' is not valid for collaborative staging.\r\n"
                : schema < 0 ? "Primary site '%s' has no schema.\r\n"
                : "Site-Specific Factor 25 '%s' does not select a schema for this site.\r\n",
                schema == -2 ? hist : schema < 0 ? site : disc, "");
        return dc->ErrorCode;
    }
    message(dc, "Schema: %s%s\r\n", schemas[schema - 1].name, "");

    field(dc->ext, 3, codes[0]);
    field(dc->nodes, 3, codes[1]);
    field(dc->mets, 2, codes[2]);
    evals[0][0] = dc->exteval; evals[1][0] = dc->nodeseval; evals[2][0] = dc->metseval;
    /* cell[i][c]: code cell c (2 = AJCC 6, 3 = AJCC 7, 4 = SS77, 5 = SS2000) of the T, N or M
     * row i; cell[i][6]: the staging basis of its eval. */
    memset(cell, 0, sizeof cell);
    for (i = 0; i < 3; i++) {
        t = table_of(schema, tables[i]);
        rows[i] = look_up(dc, t, codes[i], fails[i]);
        for (c = 2; c <= 5 && rows[i]; c++)
            column_of(rows[i], cell_column(t, c), cell[i][c], sizeof cell[i][c]);
        eval = look_up(dc, table_of(schema, tables[i] + 1), evals[i], fails[i + 3]);
        if (eval)
            column_of(eval, 2, cell[i][6], sizeof cell[i][6]);
    }
    put(dc->t, 12, cell[0][2]); put(dc->n, 12, cell[1][2]); put(dc->m, 12, cell[2][2]);
    put(dc->ajcc7_t, 12, cell[0][3]); put(dc->ajcc7_n, 12, cell[1][3]); put(dc->ajcc7_m, 12, cell[2][3]);
    put(dc->t77, 8, cell[0][4]); put(dc->n77, 8, cell[1][4]); put(dc->m77, 8, cell[2][4]);
    put(dc->t2000, 8, cell[0][5]); put(dc->n2000, 8, cell[1][5]); put(dc->m2000, 8, cell[2][5]);
    put(dc->tdescr, 4, cell[0][6]); put(dc->ndescr, 4, cell[1][6]); put(dc->mdescr, 4, cell[2][6]);
    put(dc->ajcc7_tdescr, 4, cell[0][6]); put(dc->ajcc7_ndescr, 4, cell[1][6]); put(dc->ajcc7_mdescr, 4, cell[2][6]);
    store(1, dc->t, dc->stor_t, 3); store(2, dc->n, dc->stor_n, 3); store(3, dc->m, dc->stor_m, 3);
    store(10, dc->ajcc7_t, dc->stor_ajcc7_t, 4); store(11, dc->ajcc7_n, dc->stor_ajcc7_n, 4); store(12, dc->ajcc7_m, dc->stor_ajcc7_m, 4);
    store(7, dc->tdescr, dc->stor_tdescr, 3); store(8, dc->ndescr, dc->stor_ndescr, 3); store(9, dc->mdescr, dc->stor_mdescr, 3);
    store(7, dc->ajcc7_tdescr, dc->stor_ajcc7_tdescr, 3); store(8, dc->ajcc7_ndescr, dc->stor_ajcc7_ndescr, 3);
    store(9, dc->ajcc7_mdescr, dc->stor_ajcc7_mdescr, 3);

    if (rows[0] && rows[1] && rows[2]) {
        put(dc->ajcc, 12, stage_group(dc->t, dc->n, dc->m));
        put(dc->ajcc7_stage, 12, stage_group(dc->ajcc7_t, dc->ajcc7_n, dc->ajcc7_m));
        put(dc->ss77, 8, summary_stage(dc->t77, dc->n77, dc->m77));
        put(dc->ss2000, 8, summary_stage(dc->t2000, dc->n2000, dc->m2000));
        store(4, dc->ajcc, dc->stor_ajcc, 3);
        store(13, dc->ajcc7_stage, dc->stor_ajcc7_stage, 4);
        store(5, dc->ss77, dc->stor_ss77, 3);
        store(6, dc->ss2000, dc->stor_ss2000, 3);
    } else {
        dc->ErrorCode |= STAGEAJCCFAIL | STAGEAJCC7FAIL | STAGE77FAIL | STAGE2000FAIL;
    }
    dc->ErrorCode |= NONFAILMSG;
    return dc->ErrorCode & ~NONFAILMSG;
}
