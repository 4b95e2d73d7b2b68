Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Dim at class level declares a Private field, so mintGyo, like the other three Integer fields
    ''' above the controls, can be read only from inside this class. It starts at 0 for each new
    ''' report instance and keeps its value from one event of that instance to the next.
    ''' </summary>
    Dim mintGyo As Integer         '明細行エリア
    ''' <summary>
    ''' Nothing in the declarations ties mintDataMax to mintGyo. Any rule between the number of data
    ''' rows and the row area is kept only by the code that assigns them, and both read 0 until that
    ''' code runs.
    ''' </summary>
    Dim mintDataMax As Integer     '連続データ最終MAX(エリア)総数
    ''' <summary>
    ''' The page count and the current page are separate fields. The current page must stay within 1
    ''' to this maximum once the maximum is known.
    ''' </summary>
    Dim mintMaxPage As Integer     '会計頁最大数
    ''' <summary>
    ''' An Integer field starts at 0, so mintPage sits below the range 1 to mintMaxPage until it is
    ''' first assigned. mintMaxPage is also 0 then, so the range is empty: with both at 0, the test
    ''' 1 &lt;= mintPage &lt;= mintMaxPage is false.
    ''' </summary>
    Dim mintPage As Integer        '会計頁
    ''' <summary>
    ''' The controls from here on are Private and not WithEvents. No Handles clause can target them,
    ''' and code outside this class cannot reach them.
    ''' </summary>
    Private TextBox As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Every control field spells out the full DataDynamics.ActiveReports namespace, so the file
    ''' compiles without an Imports line. A field can also share a short type name, as TextBox,
    ''' Label and Line do, without making its own declaration ambiguous.
    ''' </summary>
    Private Label As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Label, Label2 and Label8 have only a generic name and a number, and the numbers are not
    ''' consecutive. Nothing in the name links them to any other field here, so any search for their
    ''' role has to go by the code that sets them, not by the name.
    ''' </summary>
    Private Label2 As DataDynamics.ActiveReports.Label
    Private Label8 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' TextBox2 to TextBox4 are numbered in sequence, but they have no two-digit suffix. A lookup
    ''' that builds names with n.ToString("00") gives TextBox02, which is not the name used here.
    ''' </summary>
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so code that writes lblDate or LBLDATE compiles to
    ''' this same field. A lookup by name string inside a control collection may not ignore case in
    ''' the same way.
    ''' </summary>
    Private lblDATE As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' A total page count is final only after every page has been generated. A value placed here
    ''' during layout can be lower than the real count.
    ''' </summary>
    Private txtPage As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTotalPage and the field mintMaxPage are declared separately, and nothing here links them.
    ''' Code that sets one must also set the other if the printed total is to match the count the
    ''' class keeps.
    ''' </summary>
    Private txtTotalPage As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Label5 and Label6 follow the same generic naming as Label and Label2, with no suffix that
    ''' ties them to a value set or a condition slot.
    ''' </summary>
    Private Label5 As DataDynamics.ActiveReports.Label
    Private Label6 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Line1, LineHead, Line and Line4 are the four Line controls in the class. They hold no value,
    ''' so no loop over text or value boxes has to include them.
    ''' </summary>
    Private Line1 As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' These three labels share the TENPO stem and carry the H marker, as lblHBunri and the
    ''' txtHDATE boxes also do. The H marker groups them by name with the other header fields, not
    ''' with the value rows.
    ''' </summary>
    Private lblHTenpo As DataDynamics.ActiveReports.Label
    Private lblH_TENPO_CD As DataDynamics.ActiveReports.Label
    Private lblH_TENPO_NM As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' The selection conditions are laid out as ten numbered slots, lbl1 to lbl10. Each slot has
    ''' four parts: the label itself, a From box, a To box and a Kara label. All four exist for
    ''' every number from 1 to 10. Code that fills them by number must stay within 1 to 10.
    ''' </summary>
    Private lbl1 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Each slot number is the same in all four parts of its slot. For example, slot 2 is lbl2
    ''' together with lbl2From, lbl2To and lbl2Kara, so renaming one part means renaming the other
    ''' three.
    ''' </summary>
    Private lbl2 As DataDynamics.ActiveReports.Label
    Private lbl3 As DataDynamics.ActiveReports.Label
    Private lbl4 As DataDynamics.ActiveReports.Label
    Private lbl5 As DataDynamics.ActiveReports.Label
    Private lbl6 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Declaration order in this block is mixed, for example 4Kara before 3Kara. Field order has no
    ''' effect on layout or events, so it need not follow the numbering.
    ''' </summary>
    Private lbl1Kara As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Kara, From and To are all placed after the slot number, with no separator and no zero
    ''' padding. For example, "lbl" &amp; n &amp; "Kara" gives lbl3Kara for n = 3 and lbl10Kara for
    ''' n = 10.
    ''' </summary>
    Private lbl2Kara As DataDynamics.ActiveReports.Label
    Private lbl4Kara As DataDynamics.ActiveReports.Label
    Private lbl3Kara As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' From and To use plain digits, unlike the value boxes, which pad to two. A name built with
    ''' n.ToString("00") gives lbl01From, which does not exist, so slot names must use n.ToString()
    ''' or plain concatenation.
    ''' </summary>
    Private lbl1From As DataDynamics.ActiveReports.Label
    Private lbl1To As DataDynamics.ActiveReports.Label
    Private lbl2From As DataDynamics.ActiveReports.Label
    Private lbl2To As DataDynamics.ActiveReports.Label
    Private lbl3From As DataDynamics.ActiveReports.Label
    Private lbl4From As DataDynamics.ActiveReports.Label
    Private lbl3To As DataDynamics.ActiveReports.Label
    Private lbl4To As DataDynamics.ActiveReports.Label
    Private lbl5Kara As DataDynamics.ActiveReports.Label
    Private lbl6Kara As DataDynamics.ActiveReports.Label
    Private lbl5From As DataDynamics.ActiveReports.Label
    Private lbl6From As DataDynamics.ActiveReports.Label
    Private lbl5To As DataDynamics.ActiveReports.Label
    Private lbl6To As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' lbl7 and lbl8 continue the same slot pattern, and their From, To and Kara parts follow
    ''' within the next few declarations.
    ''' </summary>
    Private lbl7 As DataDynamics.ActiveReports.Label
    Private lbl8 As DataDynamics.ActiveReports.Label
    Private lbl7Kara As DataDynamics.ActiveReports.Label
    Private lbl8Kara As DataDynamics.ActiveReports.Label
    Private lbl7From As DataDynamics.ActiveReports.Label
    Private lbl8From As DataDynamics.ActiveReports.Label
    Private lbl7To As DataDynamics.ActiveReports.Label
    Private lbl8To As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' lbl9 and lbl10 are the last two slot labels. lbl10 is the only slot whose number has two
    ''' digits, so code that trims or parses the number from a name must read both characters for
    ''' it.
    ''' </summary>
    Private lbl9 As DataDynamics.ActiveReports.Label
    Private lbl10 As DataDynamics.ActiveReports.Label
    Private lbl9Kara As DataDynamics.ActiveReports.Label
    Private lbl9From As DataDynamics.ActiveReports.Label
    Private lbl10From As DataDynamics.ActiveReports.Label
    Private lbl9To As DataDynamics.ActiveReports.Label
    Private lbl10To As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' lbl10Kara completes the slot set. Counting the four parts of each of the ten slots gives 40
    ''' Label fields, from lbl1 through lbl10Kara.
    ''' </summary>
    Private lbl10Kara As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' LineHead is placed after the condition slots and before lbl11 to lbl13. Its name, like
    ''' Line1's, carries no slot or column number.
    ''' </summary>
    Private LineHead As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' lbl11 to lbl13 have no From, To or Kara parts. They must not be treated as condition slots.
    ''' </summary>
    Private lbl12 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' lbl11 to lbl13 continue the lbl name pattern. A lookup built as "lbl" &amp; n therefore
    ''' still finds a label for n = 11 to 13, but "lbl" &amp; n &amp; "From" finds nothing for those
    ''' numbers.
    ''' </summary>
    Private lbl11 As DataDynamics.ActiveReports.Label
    Private lbl13 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' The header has only twelve date boxes, 01 to 12. The value rows below have thirteen columns,
    ''' 01 to 13. A loop over header dates must stop at 12, even when the value loop runs to 13.
    ''' </summary>
    Private txtHDATE12 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The header date boxes use the stem HDATE with no underscore and a two-digit suffix.
    ''' "txtHDATE" &amp; n.ToString("00") gives txtHDATE01 to txtHDATE12. They are declared from 12
    ''' down to 01, which has no effect on their order on the page.
    ''' </summary>
    Private txtHDATE11 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE10 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE09 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE08 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE07 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE06 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE05 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE04 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE03 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE02 As DataDynamics.ActiveReports.TextBox
    Private txtHDATE01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' lblHBunri and lblHBunriNm share the Bunri stem with txtBUNRI and txtBUNRINM below. Because
    ''' identifiers ignore case, the different capitals do not make the names distinct to the
    ''' compiler, and only the H and txt parts tell them apart.
    ''' </summary>
    Private lblHBunri As DataDynamics.ActiveReports.Label
    Private lblHBunriNm As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' TextBox17 sits between the header fields and the first value set. It has no stem or suffix,
    ''' so loops over month suffixes do not reach it.
    ''' </summary>
    Private TextBox17 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Each numbered set of value boxes uses the suffixes 01 to 12, one per month column. The 13
    ''' box of the same set is declared separately further down, and code that builds a name from
    ''' the suffix must cover both ranges. For example, the name "txtUY_" &amp; n.ToString("00")
    ''' gives txtUY_01 to txtUY_12 for n = 1 to 12. It gives txtUY_13 for n = 13.
    ''' </summary>
    Private txtUY_12 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' UY_ and SY_ are the only value stems written with an underscore before the suffix. "txtUY_"
    ''' &amp; "05" gives txtUY_05, but "txtUY" &amp; "05" gives txtUY05, which does not exist. The
    ''' set is declared from 12 down to 01.
    ''' </summary>
    Private txtUY_11 As DataDynamics.ActiveReports.TextBox
    Private txtUY_10 As DataDynamics.ActiveReports.TextBox
    Private txtUY_09 As DataDynamics.ActiveReports.TextBox
    Private txtUY_08 As DataDynamics.ActiveReports.TextBox
    Private txtUY_07 As DataDynamics.ActiveReports.TextBox
    Private txtUY_06 As DataDynamics.ActiveReports.TextBox
    Private txtUY_05 As DataDynamics.ActiveReports.TextBox
    Private txtUY_04 As DataDynamics.ActiveReports.TextBox
    Private txtUY_03 As DataDynamics.ActiveReports.TextBox
    Private txtUY_02 As DataDynamics.ActiveReports.TextBox
    Private txtUY_01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtBUNRI and txtBUNRINM have no numeric suffix and sit between the UY_ set and the URKEI
    ''' set. They are one value each per row, not one per month column.
    ''' </summary>
    Private txtBUNRI As DataDynamics.ActiveReports.TextBox
    Private txtBUNRINM As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' URKEI opens a group of four sets with the same 01 to 12 suffixes: UY_, URKEI, ZURKEI and
    ''' URKEIHI. The URKEI stem itself has no underscore, so its names are built as "txtURKEI" &amp;
    ''' "07", giving txtURKEI07.
    ''' </summary>
    Private txtURKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtURKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Here the Z goes in front of the whole stem, giving txtZURKEI01. This is not true of every Z
    ''' set: the SD group places Z inside the stem, so a single rule of "txtZ" plus stem does not
    ''' fit all sets.
    ''' </summary>
    Private txtZURKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The sets ending in HI are derived from the plain set and the Z set of the same prefix and
    ''' the same suffix. If those two sets change column order, this set must move with them. A zero
    ''' or empty value in the Z set is the case to guard when the derived value is computed.
    ''' </summary>
    Private txtURKEIHI12 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' HI is placed between the stem and the suffix, so the March-position box of this set is
    ''' txtURKEIHI03, not txtURKEI03HI. The same order holds for SDKEIHI, KYAKUHI and SORIHI.
    ''' </summary>
    Private txtURKEIHI11 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI10 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI09 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI08 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI07 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI06 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI05 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI04 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI03 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI02 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' SY_ opens a second group with the same shape as the first: SY_, SDKEI, SZDKEI and SDKEIHI.
    ''' As with UY_, the underscore is part of the stem.
    ''' </summary>
    Private txtSY_12 As DataDynamics.ActiveReports.TextBox
    Private txtSY_11 As DataDynamics.ActiveReports.TextBox
    Private txtSY_10 As DataDynamics.ActiveReports.TextBox
    Private txtSY_09 As DataDynamics.ActiveReports.TextBox
    Private txtSY_08 As DataDynamics.ActiveReports.TextBox
    Private txtSY_07 As DataDynamics.ActiveReports.TextBox
    Private txtSY_06 As DataDynamics.ActiveReports.TextBox
    Private txtSY_05 As DataDynamics.ActiveReports.TextBox
    Private txtSY_04 As DataDynamics.ActiveReports.TextBox
    Private txtSY_03 As DataDynamics.ActiveReports.TextBox
    Private txtSY_02 As DataDynamics.ActiveReports.TextBox
    Private txtSY_01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' SDKEI pairs with SZDKEI, not with a set named ZSDKEI. Code that finds the Z partner of a set
    ''' must handle this group by its own name.
    ''' </summary>
    Private txtSDKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The Z is placed after the first S of the stem. "txtZ" &amp; "SDKEI" &amp; "01" gives
    ''' txtZSDKEI01, which does not exist; the box is txtSZDKEI01.
    ''' </summary>
    Private txtSZDKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' SDKEIHI follows the HI placement of URKEIHI, so "txtSDKEIHI" &amp; n.ToString("00") reaches
    ''' each of its twelve boxes.
    ''' </summary>
    Private txtSDKEIHI12 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI11 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI10 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI09 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI08 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI07 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI06 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI05 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI04 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI03 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI02 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The KYAKU group has only three sets, KYAKU, ZKYAKU and KYAKUHI. No underscore set comes
    ''' before it, unlike the URKEI and SDKEI groups.
    ''' </summary>
    Private txtKYAKU12 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU11 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU10 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU09 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU08 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU07 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU06 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU05 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU04 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU03 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU02 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' TextBox1 lies between the KYAKU and ZKYAKU sets but has no stem or suffix. Loops over either
    ''' set do not touch it.
    ''' </summary>
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' ZKYAKU places Z in front of the stem, as ZURKEI does, so "txtZ" &amp; "KYAKU" &amp; "04"
    ''' gives the real name txtZKYAKU04.
    ''' </summary>
    Private txtZKYAKU12 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU11 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU10 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU09 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU08 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU07 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU06 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU05 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU04 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU03 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU02 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU01 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI12 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI11 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI10 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI09 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI08 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI07 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI06 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI05 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI04 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI03 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI02 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The SORI group has the same three-set shape as KYAKU: SORI, ZSORI and SORIHI, each with 01
    ''' to 12 here and a 13 box declared further down.
    ''' </summary>
    Private txtSORI12 As DataDynamics.ActiveReports.TextBox
    Private txtSORI11 As DataDynamics.ActiveReports.TextBox
    Private txtSORI10 As DataDynamics.ActiveReports.TextBox
    Private txtSORI09 As DataDynamics.ActiveReports.TextBox
    Private txtSORI08 As DataDynamics.ActiveReports.TextBox
    Private txtSORI07 As DataDynamics.ActiveReports.TextBox
    Private txtSORI06 As DataDynamics.ActiveReports.TextBox
    Private txtSORI05 As DataDynamics.ActiveReports.TextBox
    Private txtSORI04 As DataDynamics.ActiveReports.TextBox
    Private txtSORI03 As DataDynamics.ActiveReports.TextBox
    Private txtSORI02 As DataDynamics.ActiveReports.TextBox
    Private txtSORI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' ZSORI follows the ZURKEI and ZKYAKU placement of Z. Only the SD group breaks this placement.
    ''' </summary>
    Private txtZSORI12 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI11 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI10 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI09 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI08 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI07 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI06 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI05 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI04 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI03 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI02 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtH01 to txtH13 run in ascending order, unlike the value sets. txtH14 is declared apart
    ''' from them, so it is one more box than the thirteen value columns.
    ''' </summary>
    Private txtH01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The H set shares no stem with the HDATE header boxes. "txtH" &amp; "05" gives txtH05, while
    ''' the header box of the same suffix is txtHDATE05. A loop meant for one of them will not reach
    ''' the other.
    ''' </summary>
    Private txtH02 As DataDynamics.ActiveReports.TextBox
    Private txtH03 As DataDynamics.ActiveReports.TextBox
    Private txtH04 As DataDynamics.ActiveReports.TextBox
    Private txtH05 As DataDynamics.ActiveReports.TextBox
    Private txtH06 As DataDynamics.ActiveReports.TextBox
    Private txtH07 As DataDynamics.ActiveReports.TextBox
    Private txtH08 As DataDynamics.ActiveReports.TextBox
    Private txtH09 As DataDynamics.ActiveReports.TextBox
    Private txtH10 As DataDynamics.ActiveReports.TextBox
    Private txtH11 As DataDynamics.ActiveReports.TextBox
    Private txtH12 As DataDynamics.ActiveReports.TextBox
    Private txtH13 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' SORIHI is declared after the H set, not next to SORI and ZSORI. Field order does not change
    ''' layout, so this split has no effect on how the sets line up.
    ''' </summary>
    Private txtSORIHI12 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI11 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI10 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI09 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI08 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI07 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI06 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI05 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI04 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI03 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI02 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtH14 follows the same "txtH" &amp; n.ToString("00") pattern, so a loop over the H set that
    ''' runs n from 1 to 13 leaves it untouched, and one that runs to 14 reaches it.
    ''' </summary>
    Private txtH14 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' These are the thirteenth boxes of each value set, listed one per prefix in the same order as
    ''' the sets above: UY_, URKEI, ZURKEI, URKEIHI, SY_, SDKEI, SZDKEI, SDKEIHI, KYAKU, ZKYAKU,
    ''' KYAKUHI, SORI, ZSORI and SORIHI. Adding a new value set means adding its 13 box here as
    ''' well.
    ''' </summary>
    Private txtUY_13 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Each 13 box keeps the exact stem of its set, including the underscore and the inner Z. For
    ''' example, "txtSZDKEI" &amp; "13" and "txtUY_" &amp; "13" both name real fields.
    ''' </summary>
    Private txtURKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtZURKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtURKEIHI13 As DataDynamics.ActiveReports.TextBox
    Private txtSY_13 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtSZDKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtSDKEIHI13 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKU13 As DataDynamics.ActiveReports.TextBox
    Private txtZKYAKU13 As DataDynamics.ActiveReports.TextBox
    Private txtKYAKUHI13 As DataDynamics.ActiveReports.TextBox
    Private txtSORI13 As DataDynamics.ActiveReports.TextBox
    Private txtZSORI13 As DataDynamics.ActiveReports.TextBox
    Private txtSORIHI13 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The T-prefixed fields from here on mirror the unprefixed value sets one for one, 01 to 13,
    ''' including txtTH01 to txtTH14. Any change to a column in one set must be made in its mirror,
    ''' or the two rows will no longer line up.
    ''' </summary>
    Private txtTBunriNm As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Line shares its name with its own type. The full namespace in the declaration keeps the type
    ''' reference unambiguous.
    ''' </summary>
    Private Line As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' TextBox5 to TextBox16 are twelve boxes, the same count as the month suffixes 01 to 12.
    ''' TextBox53 to TextBox64 are also twelve. Their numbering does not follow the month suffix.
    ''' </summary>
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The T block opens with txtTBunriNm, which has no txtTBUNRI partner. TextBox5 to TextBox16
    ''' then stand where a UY_ mirror would be. No field named txtTUY_ exists, so "txtTUY_" &amp;
    ''' "01" finds nothing.
    ''' </summary>
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private TextBox10 As DataDynamics.ActiveReports.TextBox
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private TextBox12 As DataDynamics.ActiveReports.TextBox
    Private TextBox13 As DataDynamics.ActiveReports.TextBox
    Private TextBox14 As DataDynamics.ActiveReports.TextBox
    Private TextBox15 As DataDynamics.ActiveReports.TextBox
    Private TextBox16 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The mirror names are made by putting T right after txt, for example txtURKEI04 becoming
    ''' txtTURKEI04. This rule holds for every stem in this block except UY_ and SY_.
    ''' </summary>
    Private txtTURKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The T goes in front of the Z: txtZURKEI09 mirrors to txtTZURKEI09, never txtZTURKEI09.
    ''' </summary>
    Private txtTZURKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTURKEIHI mirrors txtURKEIHI suffix by suffix. Any column change made to the URKEI group
    ''' must also be made here.
    ''' </summary>
    Private txtTURKEIHI12 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI11 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI10 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI09 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI08 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI07 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI06 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI05 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI04 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI03 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI02 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' TextBox53 to TextBox64 stand where an SY_ mirror would be. No field named txtTSY_ exists, so
    ''' code that mirrors the SY_ set by name must refer to these generic boxes instead.
    ''' </summary>
    Private TextBox53 As DataDynamics.ActiveReports.TextBox
    Private TextBox54 As DataDynamics.ActiveReports.TextBox
    Private TextBox55 As DataDynamics.ActiveReports.TextBox
    Private TextBox56 As DataDynamics.ActiveReports.TextBox
    Private TextBox57 As DataDynamics.ActiveReports.TextBox
    Private TextBox58 As DataDynamics.ActiveReports.TextBox
    Private TextBox59 As DataDynamics.ActiveReports.TextBox
    Private TextBox60 As DataDynamics.ActiveReports.TextBox
    Private TextBox61 As DataDynamics.ActiveReports.TextBox
    Private TextBox62 As DataDynamics.ActiveReports.TextBox
    Private TextBox63 As DataDynamics.ActiveReports.TextBox
    Private TextBox64 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTSDKEI opens the T side of the SD group and keeps the same 12-down-to-01 declaration
    ''' order as txtSDKEI.
    ''' </summary>
    Private txtTSDKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Putting T after txt also works for the SD Z set: txtSZDKEI05 becomes txtTSZDKEI05. The inner
    ''' Z stays where it is.
    ''' </summary>
    Private txtTSZDKEI12 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI11 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI10 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI09 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI08 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI07 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI06 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI05 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI04 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI03 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI02 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI01 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI12 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI11 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI10 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI09 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI08 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI07 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI06 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI05 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI04 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI03 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI02 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The T side of the KYAKU group, like the plain side, has only three sets, TKYAKU, TZKYAKU and
    ''' TKYAKUHI.
    ''' </summary>
    Private txtTKYAKU12 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU11 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU10 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU09 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU08 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU07 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU06 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU05 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU04 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU03 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU02 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU01 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU12 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU11 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU10 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU09 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU08 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU07 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU06 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU05 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU04 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU03 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU02 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU01 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI12 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI11 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI10 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI09 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI08 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI07 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI06 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI05 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI04 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI03 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI02 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTSORI to txtTSORIHI complete the T side of the SORI group, with txtTZSORI placed between
    ''' them as ZSORI is on the plain side.
    ''' </summary>
    Private txtTSORI12 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI11 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI10 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI09 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI08 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI07 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI06 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI05 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI04 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI03 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI02 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI01 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI12 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI11 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI10 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI09 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI08 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI07 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI06 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI05 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI04 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI03 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI02 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTH01 to txtTH13 run in ascending order, as txtH01 to txtH13 do, while the other T sets
    ''' are declared from 12 down to 01.
    ''' </summary>
    Private txtTH01 As DataDynamics.ActiveReports.TextBox
    Private txtTH02 As DataDynamics.ActiveReports.TextBox
    Private txtTH03 As DataDynamics.ActiveReports.TextBox
    Private txtTH04 As DataDynamics.ActiveReports.TextBox
    Private txtTH05 As DataDynamics.ActiveReports.TextBox
    Private txtTH06 As DataDynamics.ActiveReports.TextBox
    Private txtTH07 As DataDynamics.ActiveReports.TextBox
    Private txtTH08 As DataDynamics.ActiveReports.TextBox
    Private txtTH09 As DataDynamics.ActiveReports.TextBox
    Private txtTH10 As DataDynamics.ActiveReports.TextBox
    Private txtTH11 As DataDynamics.ActiveReports.TextBox
    Private txtTH12 As DataDynamics.ActiveReports.TextBox
    Private txtTH13 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI12 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI11 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI10 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI09 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI08 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI07 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI06 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI05 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI04 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI03 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI02 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI01 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtTH14 is the T mirror of txtH14. As with the plain set, a loop over the thirteen value
    ''' columns does not reach it.
    ''' </summary>
    Private txtTH14 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' TextBox18 and TextBox22 sit among the T-prefixed 13 boxes but do not use the T naming.
    ''' Lookups built from a prefix and a suffix will not find them.
    ''' </summary>
    Private TextBox18 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Taking the 13 boxes together, "txtT" &amp; stem &amp; "13" gives a real field for URKEI,
    ''' ZURKEI, URKEIHI, SDKEI, SZDKEI, SDKEIHI, KYAKU, ZKYAKU, KYAKUHI, SORI, ZSORI, SORIHI and H.
    ''' </summary>
    Private txtTURKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtTZURKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtTURKEIHI13 As DataDynamics.ActiveReports.TextBox
    Private TextBox22 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtTSZDKEI13 As DataDynamics.ActiveReports.TextBox
    Private txtTSDKEIHI13 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKU13 As DataDynamics.ActiveReports.TextBox
    Private txtTZKYAKU13 As DataDynamics.ActiveReports.TextBox
    Private txtTKYAKUHI13 As DataDynamics.ActiveReports.TextBox
    Private txtTSORI13 As DataDynamics.ActiveReports.TextBox
    Private txtTZSORI13 As DataDynamics.ActiveReports.TextBox
    Private txtTSORIHI13 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' This block is a grid of three row prefixes, M, W and D, by three column names, ZENNEN,
    ''' KINGAKU and KOSU. That makes nine boxes, and each combination appears exactly once.
    ''' </summary>
    Private txtTOTAL_M_ZENNEN As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Each row of the grid is declared in the order ZENNEN, KINGAKU, KOSU. None of the nine boxes
    ''' has a 01 to 14 suffix, so no month-column loop reaches them, and no T-prefixed total exists.
    ''' </summary>
    Private txtTOTAL_M_KINGAKU As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_M_KOSU As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_W_ZENNEN As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_W_KINGAKU As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_W_KOSU As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_D_ZENNEN As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_D_KINGAKU As DataDynamics.ActiveReports.TextBox
    Private txtTOTAL_D_KOSU As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Label7 and Line4 are the last controls declared. Like the other generic names, their numbers
    ''' place them in no set and link them to no other field here.
    ''' </summary>
    Private Label7 As DataDynamics.ActiveReports.Label
    Private Line4 As DataDynamics.ActiveReports.Line
#End Region
End Class
