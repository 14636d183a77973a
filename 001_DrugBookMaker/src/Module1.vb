''' <summary>
''' Holds the program's layout, print, CSV import and index settings as public module fields, and
''' fills them from a built-in default table. ReadInit hands out that table's entries one at a time
''' through the private cursor ci. InitLayoutSetting2 resets the cursor and reads all 500 entries in
''' a fixed order: the per-column drug settings first, then the page number, header, sheet, print,
''' CSV and per-entry index settings. Each value reaches its field only by its position, so the
''' order of reads and the order of table entries must change together. ReDimLayoutSetting resizes
''' the per-column arrays and needs InitLayoutSetting2 to have run first.
''' </summary>
Module Module1
#Region "各種設定"
    ''' <summary>
    ''' Connection string shared with the rest of the program; nothing in this module assigns it.
    ''' </summary>
    Public ConString As String
    ''' <summary>
    ''' Declared As Object, so members of the DataTable are reached through late binding.
    ''' </summary>
    Public pdt As Object = New DataTable
#Region "ページ分布"
    '基本設定
    Public page_x As Integer = 100              'ページ位置x
    ''' <summary>
    ''' These initial values last only until InitLayoutSetting2 runs, which assigns every field in
    ''' this group from the table (page_x becomes 95, page_y 280, page_h 7).
    ''' </summary>
    Public page_y As Integer = 270              'ページ位置y
    Public page_h As Integer = 5                'ページ高さ
    Public page_w As Integer = 20
    Public page_ck1 As Boolean = True
    Public page_ck2 As Boolean = True
    ''' <summary>
    ''' Reloaded with the same texts from entries 282 and 283 of the table.
    ''' </summary>
    Public page_str1 As String = "- "
    Public page_str2 As String = " -"
#End Region
#Region "ヘッダー"
    '基本設定
    Public head_x As Integer = 100
    ''' <summary>
    ''' Also overwritten by InitLayoutSetting2: head_x becomes 95, head_y 0, and head_str1 takes the
    ''' text of entry 295.
    ''' </summary>
    Public head_y As Integer = 10
    Public head_h As Integer = 5
    Public head_w As Integer = 20
    Public head_ck1 As Boolean = True
    Public head_ck2 As Boolean = True
    Public head_str1 As String = "- "
    Public head_str2 As String = " -"
#End Region
#Region "シート"
    ''' <summary>
    ''' Loaded from entries 297 and 298, so after initialisation these are 5 and 275 rather than 10
    ''' and 250.
    ''' </summary>
    Public page_tp As Integer = 10
    Public page_bm As Integer = 250

    ''' <summary>
    ''' InitLayoutSetting2 reads these column numbers in the order code, name, category1, category2,
    ''' advance, namek, advancek, which differs from the declaration order. With the table shown
    ''' they become 0, 1, 4, 5, 16, 2 and 17.
    ''' </summary>
    Public code_clm As Integer = 0
    Public name_clm As Integer = 0
    Public namek_clm As Integer = 0
    Public category1_clm As Integer = 0
    Public category2_clm As Integer = 0
    Public advance_clm As Integer = 0
    Public advancek_clm As Integer = 0


    ''' <summary>
    ''' Kept as text rather than Boolean; entry 306 of the table holds the same string.
    ''' </summary>
    Public nagashikomi As String = "する"

#End Region
#Region "薬剤情報（列幅、配置、項目）"
    ''' <summary>
    ''' Parallel arrays indexed by column, so entry i of every clm array describes the same column.
    ''' InitLayoutSetting2 sizes them all from entry 0 of the table (18 gives indices 0 to 17), and
    ''' ReDimLayoutSetting resizes them later.
    ''' </summary>
    Public clmnm() As String                      '項目名
    Public clmx() As Integer                      '列位置
    Public clmy() As Integer                      '行位置
    Public clmw() As Integer                      '列幅
    Public clmh() As Integer                      '行高さ
    Public clmck1() As Boolean                    '列表示
    Public clmck2() As Boolean                    '行表示
    ''' <summary>
    ''' Read as the third of the three flags in each column block; ReDimLayoutSetting does not set
    ''' it, so added columns keep False.
    ''' </summary>
    Public clmck3() As Boolean                    '行表示
    Public clmft() As String                      'フォント種類
    ''' <summary>
    ''' Column font sizes must be whole numbers in the table because InitLayoutSetting2 parses them
    ''' with Convert.ToInt32 before widening them to Single.
    ''' </summary>
    Public clmfs() As Single                      'フォントサイズ
    Public clmfb() As Boolean                     '太字
    Public clmfi() As Boolean                     '斜体
    Public clmfu() As Boolean                     '下線
    ''' <summary>
    ''' Each column's texts come from the last two values of its block; for the 薬価 column, for
    ''' example, clmkh is empty and clmkh2 is 円／.
    ''' </summary>
    Public clmkh() As String                      '項目前
    Public clmkh2() As String                     '項目後
#End Region
#Region "ページ情報（フォーマット、フォント）"
    ''' <summary>
    ''' No initializers here, so these fields stay at their type defaults until InitLayoutSetting2
    ''' assigns them.
    ''' </summary>
    Public page_fn As String                      'フォント種類
    Public page_fs As Single                      'フォントサイズ
    Public page_fb As Boolean                     '太字
    Public page_fi As Boolean                     '斜体
    Public page_fu As Boolean                     '下線
#End Region
#Region "見出しフォーマット、フォント"
    Public head_fn As String                      'フォント種類
    Public head_fs As Single                      'フォントサイズ
    Public head_fb As Boolean                     '太字
    Public head_fi As Boolean                     '斜体
    Public head_fu As Boolean                     '下線
#End Region
#Region "印刷設定"
    ''' <summary>
    ''' Read as nine consecutive entries, 307 to 315: with the table shown, print_start is 1,
    ''' print_end is 2, the paper size is A4, and the two shifts are 14 and 0.
    ''' </summary>
    Public print_yakuzai As Boolean
    Public print_all As Boolean
    Public print_start As Integer
    Public print_end As Integer
    Public print_paper_size As String
    Public print_houhou As String
    Public print_asc As Boolean
    Public print_page_shift1 As Integer
    Public print_page_shift2 As Integer
#End Region
#Region "CSVからの取り込み設定"
    ''' <summary>
    ''' Of these three names, only csv_file_name is loaded by InitLayoutSetting2; this module never
    ''' assigns mdb_file_name or set_file_name.
    ''' </summary>
    Public csv_file_name As String
    Public mdb_file_name As String
    Public set_file_name As String
    ''' <summary>
    ''' first_line_is_name comes from entry 317, and kugiri_kigou from entry 318, stored as the text
    ''' カンマ rather than as a delimiter character.
    ''' </summary>
    Public first_line_is_name As Boolean
    Public kugiri_kigou As String
#End Region
#Region "索引情報（列幅、配置、項目）"
    ''' <summary>
    ''' Parallel arrays indexed by position in serstr. InitLayoutSetting2 sizes them to
    ''' serstr.Length, so each extra label also needs twelve more table entries.
    ''' </summary>
    Public indx() As Integer                      '列位置
    Public indy() As Integer                      '行位置
    Public indw() As Integer                      '列幅
    Public indh() As Integer                      '行高さ
    Public indck1() As Boolean                    '列表示
    Public indft() As String                      'フォント種類
    Public indfs() As Single                      'フォントサイズ
    Public indfb() As Boolean                     '太字
    Public indfi() As Boolean                     '斜体
    Public indfu() As Boolean                     '下線
    Public indkh() As String                      '項目前
    Public indkh2() As String                     '項目後
    ''' <summary>
    ''' Fifteen labels. Only their count drives the index arrays and the last loop of
    ''' InitLayoutSetting2, which reads 15 × 12 = 180 values, entries 320 to 499.
    ''' </summary>
    Public serstr() As String = { _
"ページ", _
"分類-ヘッダ", _
"分類-１", _
"分類-２", _
"分類-ページ", _
"薬剤-ヘッダ", _
"薬剤-薬名", _
"薬剤-先発", _
"薬剤-分類", _
"薬剤-ページ", _
"後発-ヘッダ", _
"後発-先発", _
"後発-薬名", _
"後発-分類", _
"後発-ページ"}
    ''' <summary>
    ''' Loaded from entry 319, just before the index blocks.
    ''' </summary>
    Public index_ul As Boolean = True

#End Region
#End Region
#Region "設定ファイル呼び出し"
    ''' <summary>
    ''' Cursor into ReadInit's table. InitLayoutSetting2 sets it to 0, and each ReadInit call
    ''' advances it by one, so the reads must follow the table's order exactly.
    ''' </summary>
    Private ci As Integer
    ''' <summary>
    ''' Rebuilds the whole 500-entry table on each call and returns only the entry at the cursor, so
    ''' the result depends only on ci. Every value is a string, and callers convert it.
    ''' </summary>
    Private Function ReadInit() As String
        Dim temp(499) As String
        ' Entry 0 is the column count. Entries 1 to 270 form 18 blocks of 15 values in this order:
        ' name, three flags, x, y, width, height, font name, font size, bold, italic, underline,
        ' text before, text after.
        temp(0) = "18"
        temp(1) = "YJコード"
        temp(2) = "False"
        temp(3) = "True"
        temp(4) = "False"
        temp(5) = "0"
        temp(6) = "0"
        temp(7) = "40"
        temp(8) = "5"
        temp(9) = "ＭＳ ゴシック"
        temp(10) = "10"
        temp(11) = "True"
        temp(12) = "False"
        temp(13) = "False"
        temp(14) = ""
        temp(15) = ""
        temp(16) = "販売名"
        temp(17) = "True"
        temp(18) = "False"
        temp(19) = "False"
        temp(20) = "0"
        temp(21) = "0"
        temp(22) = "185"
        temp(23) = "5"
        temp(24) = "ＭＳ ゴシック"
        temp(25) = "12"
        temp(26) = "True"
        temp(27) = "False"
        temp(28) = "True"
        temp(29) = ""
        temp(30) = ""
        temp(31) = "販売名ヨミ"
        temp(32) = "False"
        temp(33) = "True"
        temp(34) = "False"
        temp(35) = "0"
        temp(36) = "15"
        temp(37) = "20"
        temp(38) = "5"
        temp(39) = "ＭＳ ゴシック"
        temp(40) = "5"
        temp(41) = "False"
        temp(42) = "False"
        temp(43) = "False"
        temp(44) = ""
        temp(45) = ""
        temp(46) = "一般名"
        temp(47) = "True"
        temp(48) = "False"
        temp(49) = "False"
        temp(50) = "45"
        temp(51) = "5"
        temp(52) = "140"
        temp(53) = "5"
        temp(54) = "ＭＳ ゴシック"
        temp(55) = "9"
        temp(56) = "False"
        temp(57) = "False"
        temp(58) = "False"
        temp(59) = "【一般名】"
        temp(60) = ""
        temp(61) = "第三薬効分類"
        temp(62) = "True"
        temp(63) = "False"
        temp(64) = "False"
        temp(65) = "0"
        temp(66) = "10"
        temp(67) = "45"
        temp(68) = "5"
        temp(69) = "ＭＳ ゴシック"
        temp(70) = "9"
        temp(71) = "False"
        temp(72) = "False"
        temp(73) = "False"
        temp(74) = ""
        temp(75) = ""
        temp(76) = "第四薬効分類"
        temp(77) = "True"
        temp(78) = "False"
        temp(79) = "False"
        temp(80) = "0"
        temp(81) = "17"
        temp(82) = "45"
        temp(83) = "7"
        temp(84) = "ＭＳ ゴシック"
        temp(85) = "9"
        temp(86) = "False"
        temp(87) = "False"
        temp(88) = "False"
        temp(89) = ""
        temp(90) = ""
        temp(91) = "規格単位"
        temp(92) = "True"
        temp(93) = "False"
        temp(94) = "False"
        temp(95) = "20"
        temp(96) = "25"
        temp(97) = "25"
        temp(98) = "7"
        temp(99) = "ＭＳ ゴシック"
        temp(100) = "9"
        temp(101) = "False"
        temp(102) = "False"
        temp(103) = "False"
        temp(104) = ""
        temp(105) = ""
        temp(106) = "薬価"
        temp(107) = "True"
        temp(108) = "False"
        temp(109) = "False"
        temp(110) = "0"
        temp(111) = "25"
        temp(112) = "20"
        temp(113) = "5"
        temp(114) = "ＭＳ ゴシック"
        temp(115) = "9"
        temp(116) = "False"
        temp(117) = "False"
        temp(118) = "False"
        temp(119) = ""
        temp(120) = "円／"
        temp(121) = "投与経路"
        temp(122) = "False"
        temp(123) = "True"
        temp(124) = "False"
        temp(125) = "8"
        temp(126) = "0"
        temp(127) = "0"
        temp(128) = "0"
        temp(129) = ""
        temp(130) = "0"
        temp(131) = "False"
        temp(132) = "False"
        temp(133) = "False"
        temp(134) = ""
        temp(135) = ""
        temp(136) = "剤形"
        temp(137) = "False"
        temp(138) = "True"
        temp(139) = "False"
        temp(140) = "9"
        temp(141) = "0"
        temp(142) = "0"
        temp(143) = "0"
        temp(144) = ""
        temp(145) = "0"
        temp(146) = "False"
        temp(147) = "False"
        temp(148) = "False"
        temp(149) = ""
        temp(150) = ""
        temp(151) = "規制区分"
        temp(152) = "False"
        temp(153) = "True"
        temp(154) = "False"
        temp(155) = "10"
        temp(156) = "0"
        temp(157) = "0"
        temp(158) = "0"
        temp(159) = ""
        temp(160) = "0"
        temp(161) = "False"
        temp(162) = "False"
        temp(163) = "False"
        temp(164) = ""
        temp(165) = ""
        temp(166) = "先発後発"
        temp(167) = "False"
        temp(168) = "True"
        temp(169) = "False"
        temp(170) = "11"
        temp(171) = "0"
        temp(172) = "0"
        temp(173) = "0"
        temp(174) = ""
        temp(175) = "0"
        temp(176) = "False"
        temp(177) = "False"
        temp(178) = "False"
        temp(179) = ""
        temp(180) = ""
        temp(181) = "禁忌"
        temp(182) = "True"
        temp(183) = "False"
        temp(184) = "True"
        temp(185) = "45"
        temp(186) = "80"
        temp(187) = "140"
        temp(188) = "20"
        temp(189) = "ＭＳ ゴシック"
        temp(190) = "9"
        temp(191) = "False"
        temp(192) = "False"
        temp(193) = "False"
        temp(194) = "【禁忌】"
        temp(195) = ""
        temp(196) = "効能又は効果／用法又は用量に関連する使用上の注意"
        temp(197) = "True"
        temp(198) = "False"
        temp(199) = "True"
        temp(200) = "45"
        temp(201) = "10"
        temp(202) = "140"
        temp(203) = "25"
        temp(204) = "ＭＳ ゴシック"
        temp(205) = "9"
        temp(206) = "False"
        temp(207) = "False"
        temp(208) = "False"
        temp(209) = "【効果用法】"
        temp(210) = ""
        temp(211) = "併用注意の情報"
        temp(212) = "True"
        temp(213) = "False"
        temp(214) = "True"
        temp(215) = "45"
        temp(216) = "35"
        temp(217) = "140"
        temp(218) = "25"
        temp(219) = "ＭＳ ゴシック"
        temp(220) = "9"
        temp(221) = "False"
        temp(222) = "False"
        temp(223) = "False"
        temp(224) = "【併用注意】"
        temp(225) = ""
        temp(226) = "重大な副作用の情報"
        temp(227) = "True"
        temp(228) = "False"
        temp(229) = "True"
        temp(230) = "45"
        temp(231) = "60"
        temp(232) = "140"
        temp(233) = "20"
        temp(234) = "ＭＳ ゴシック"
        temp(235) = "9"
        temp(236) = "False"
        temp(237) = "False"
        temp(238) = "False"
        temp(239) = "【副作用】"
        temp(240) = ""
        temp(241) = "先発"
        temp(242) = "True"
        temp(243) = "False"
        temp(244) = "False"
        temp(245) = "0"
        temp(246) = "5"
        temp(247) = "45"
        temp(248) = "5"
        temp(249) = "ＭＳ ゴシック"
        temp(250) = "9"
        temp(251) = "False"
        temp(252) = "False"
        temp(253) = "False"
        temp(254) = ""
        temp(255) = ""
        temp(256) = "先発ヨミ"
        temp(257) = "False"
        temp(258) = "False"
        temp(259) = "False"
        temp(260) = "17"
        temp(261) = "0"
        temp(262) = "0"
        temp(263) = "0"
        temp(264) = ""
        temp(265) = "0"
        temp(266) = "False"
        temp(267) = "False"
        temp(268) = "False"
        temp(269) = ""
        temp(270) = ""
        ' Page block, entries 271 to 283: two flags, x, y, width, height, font name, size, bold,
        ' italic, underline, then the two texts.
        temp(271) = "True"
        temp(272) = "False"
        temp(273) = "95"
        temp(274) = "280"
        temp(275) = "20"
        temp(276) = "7"
        temp(277) = "ＭＳ ゴシック"
        temp(278) = "16"
        temp(279) = "False"
        temp(280) = "False"
        temp(281) = "False"
        temp(282) = "- "
        temp(283) = " -"
        ' Header block, entries 284 to 296, laid out in the same order as the page block.
        temp(284) = "True"
        temp(285) = "False"
        temp(286) = "95"
        temp(287) = "0"
        temp(288) = "20"
        temp(289) = "5"
        temp(290) = "ＭＳ ゴシック"
        temp(291) = "12"
        temp(292) = "False"
        temp(293) = "False"
        temp(294) = "False"
        temp(295) = "薬剤詳細ページ"
        temp(296) = ""
        ' Sheet block, entries 297 to 306: top and bottom positions, the seven column numbers, and
        ' the nagashikomi text.
        temp(297) = "5"
        temp(298) = "275"
        temp(299) = "0"
        temp(300) = "1"
        temp(301) = "4"
        temp(302) = "5"
        temp(303) = "16"
        temp(304) = "2"
        temp(305) = "17"
        temp(306) = "する"
        ' Print block, entries 307 to 315, read in the order of the print fields in
        ' InitLayoutSetting2.
        temp(307) = "True"
        temp(308) = "True"
        temp(309) = "1"
        temp(310) = "2"
        temp(311) = "A4"
        temp(312) = "２つ折り"
        temp(313) = "True"
        temp(314) = "14"
        temp(315) = "0"
        ' CSV block, entries 316 to 318: file name, first-line flag and delimiter name.
        temp(316) = "C:\mylist_n\vb\後発薬辞書\DrugBookMaker\採用070608m.txt"
        temp(317) = "True"
        temp(318) = "カンマ"
        ' Entry 319 feeds index_ul; from entry 320, each index block holds 12 values: flag, x, y,
        ' width, height, font name, size, bold, italic, underline, text before, text after.
        temp(319) = "True"
        temp(320) = "True"
        temp(321) = "85"
        temp(322) = "275"
        temp(323) = "30"
        temp(324) = "7"
        temp(325) = "ＭＳ ゴシック"
        temp(326) = "16"
        temp(327) = "False"
        temp(328) = "False"
        temp(329) = "False"
        temp(330) = "索引- "
        temp(331) = " -"
        temp(332) = "True"
        temp(333) = "81"
        temp(334) = "0"
        temp(335) = "30"
        temp(336) = "5"
        temp(337) = "ＭＳ ゴシック"
        temp(338) = "12"
        temp(339) = "False"
        temp(340) = "False"
        temp(341) = "False"
        temp(342) = "分類"
        temp(343) = ""
        temp(344) = "True"
        temp(345) = "0"
        temp(346) = "0"
        temp(347) = "80"
        temp(348) = "5"
        temp(349) = "ＭＳ ゴシック"
        temp(350) = "10"
        temp(351) = "False"
        temp(352) = "False"
        temp(353) = "False"
        temp(354) = "分類１"
        temp(355) = ""
        temp(356) = "True"
        temp(357) = "85"
        temp(358) = "0"
        temp(359) = "80"
        temp(360) = "5"
        temp(361) = "ＭＳ ゴシック"
        temp(362) = "10"
        temp(363) = "False"
        temp(364) = "False"
        temp(365) = "False"
        temp(366) = "分類２"
        temp(367) = ""
        temp(368) = "True"
        temp(369) = "170"
        temp(370) = "0"
        temp(371) = "15"
        temp(372) = "5"
        temp(373) = "ＭＳ ゴシック"
        temp(374) = "9"
        temp(375) = "False"
        temp(376) = "False"
        temp(377) = "False"
        temp(378) = "ページ"
        temp(379) = ""
        temp(380) = "True"
        temp(381) = "75"
        temp(382) = "0"
        temp(383) = "35"
        temp(384) = "5"
        temp(385) = "ＭＳ ゴシック"
        temp(386) = "12"
        temp(387) = "False"
        temp(388) = "False"
        temp(389) = "False"
        temp(390) = "薬剤索引"
        temp(391) = ""
        temp(392) = "True"
        temp(393) = "0"
        temp(394) = "40"
        temp(395) = "65"
        temp(396) = "5"
        temp(397) = "ＭＳ ゴシック"
        temp(398) = "10"
        temp(399) = "False"
        temp(400) = "False"
        temp(401) = "False"
        temp(402) = "薬剤名"
        temp(403) = ""
        temp(404) = "True"
        temp(405) = "65"
        temp(406) = "40"
        temp(407) = "65"
        temp(408) = "5"
        temp(409) = "ＭＳ ゴシック"
        temp(410) = "10"
        temp(411) = "False"
        temp(412) = "False"
        temp(413) = "False"
        temp(414) = "先発薬"
        temp(415) = ""
        temp(416) = "True"
        temp(417) = "130"
        temp(418) = "40"
        temp(419) = "40"
        temp(420) = "5"
        temp(421) = "ＭＳ ゴシック"
        temp(422) = "10"
        temp(423) = "False"
        temp(424) = "False"
        temp(425) = "False"
        temp(426) = "分類"
        temp(427) = ""
        temp(428) = "True"
        temp(429) = "170"
        temp(430) = "40"
        temp(431) = "15"
        temp(432) = "5"
        temp(433) = "ＭＳ ゴシック"
        temp(434) = "10"
        temp(435) = "False"
        temp(436) = "False"
        temp(437) = "False"
        temp(438) = "ページ"
        temp(439) = ""
        temp(440) = "True"
        temp(441) = "70"
        temp(442) = "0"
        temp(443) = "40"
        temp(444) = "5"
        temp(445) = "ＭＳ ゴシック"
        temp(446) = "12"
        temp(447) = "False"
        temp(448) = "False"
        temp(449) = "False"
        temp(450) = "後発→先発索引"
        temp(451) = ""
        temp(452) = "True"
        temp(453) = "0"
        temp(454) = "80"
        temp(455) = "65"
        temp(456) = "5"
        temp(457) = "ＭＳ ゴシック"
        temp(458) = "10"
        temp(459) = "False"
        temp(460) = "False"
        temp(461) = "False"
        temp(462) = "先発薬"
        temp(463) = ""
        temp(464) = "True"
        temp(465) = "65"
        temp(466) = "80"
        temp(467) = "65"
        temp(468) = "5"
        temp(469) = "ＭＳ ゴシック"
        temp(470) = "10"
        temp(471) = "False"
        temp(472) = "False"
        temp(473) = "False"
        temp(474) = "薬剤名"
        temp(475) = ""
        temp(476) = "True"
        temp(477) = "130"
        temp(478) = "80"
        temp(479) = "40"
        temp(480) = "5"
        temp(481) = "ＭＳ ゴシック"
        temp(482) = "10"
        temp(483) = "False"
        temp(484) = "False"
        temp(485) = "False"
        temp(486) = "分類"
        temp(487) = ""
        temp(488) = "True"
        temp(489) = "170"
        temp(490) = "80"
        temp(491) = "15"
        temp(492) = "5"
        temp(493) = "ＭＳ ゴシック"
        temp(494) = "10"
        temp(495) = "False"
        temp(496) = "False"
        temp(497) = "False"
        temp(498) = "ページ"
        temp(499) = ""

        If ci > temp.Length Then
            ReadInit = ""
        Else
            ' Hands back the current entry and then moves the cursor on; one full
            ' InitLayoutSetting2 run reads entries 0 to 499 and leaves ci at 500.
            ReadInit = temp(ci)
            ci += 1
        End If
    End Function

    ''' <summary>
    ''' Restarts the cursor and loads every setting from the default table. Calling it again
    ''' restores all the defaults, and ReDim without Preserve drops any earlier column and index
    ''' contents.
    ''' </summary>
    Public Sub InitLayoutSetting2()
        Dim clmsu As Integer        '項目数
        Dim indsu As Integer        '項目数
        Dim i As Integer
        ci = 0
        '列、行
        Dim tempstr As String = ReadInit()
        ' The column and index arrays are allocated only when entry 0 is numeric; with the table
        ' shown it is 18, so each clm array gets 18 slots.
        If IsNumeric(tempstr) Then
            clmsu = Convert.ToInt32(tempstr)
            ReDim clmnm(clmsu - 1)
            ReDim clmx(clmsu - 1)
            ReDim clmy(clmsu - 1)
            ReDim clmw(clmsu - 1)
            ReDim clmh(clmsu - 1)
            ReDim clmck1(clmsu - 1)
            ReDim clmck2(clmsu - 1)
            ReDim clmck3(clmsu - 1)
            ReDim clmft(clmsu - 1)
            ReDim clmfs(clmsu - 1)
            ReDim clmfb(clmsu - 1)
            ReDim clmfi(clmsu - 1)
            ReDim clmfu(clmsu - 1)
            ReDim clmkh(clmsu - 1)
            ReDim clmkh2(clmsu - 1)
            ' Index arrays take their size from serstr: 15 labels give indices 0 to 14.
            indsu = serstr.Length
            ReDim indx(indsu - 1)
            ReDim indy(indsu - 1)
            ReDim indw(indsu - 1)
            ReDim indh(indsu - 1)
            ReDim indck1(indsu - 1)
            ReDim indft(indsu - 1)
            ReDim indfs(indsu - 1)
            ReDim indfb(indsu - 1)
            ReDim indfi(indsu - 1)
            ReDim indfu(indsu - 1)
            ReDim indkh(indsu - 1)
            ReDim indkh2(indsu - 1)

            ' Each pass reads 15 entries: column 0 takes entries 1 to 15, and column 17 takes
            ' entries 256 to 270, which leaves the cursor at 271 for the page block.
            For i = 0 To clmsu - 1
                clmnm(i) = ReadInit()
                clmck1(i) = Convert.ToBoolean(ReadInit())
                clmck2(i) = Convert.ToBoolean(ReadInit())
                clmck3(i) = Convert.ToBoolean(ReadInit())
                clmx(i) = Convert.ToInt32(ReadInit())
                clmy(i) = Convert.ToInt32(ReadInit())
                clmw(i) = Convert.ToInt32(ReadInit())
                clmh(i) = Convert.ToInt32(ReadInit())
                clmft(i) = ReadInit()
                clmfs(i) = Convert.ToInt32(ReadInit())
                clmfb(i) = Convert.ToBoolean(ReadInit())
                clmfi(i) = Convert.ToBoolean(ReadInit())
                clmfu(i) = Convert.ToBoolean(ReadInit())
                clmkh(i) = ReadInit()
                clmkh2(i) = ReadInit()
            Next
        End If

        '表示項目
        page_ck1 = Convert.ToBoolean(ReadInit())
        ' Together with the page_ck1 read above, this group reads entries 271 to 283; page_fs goes
        ' through Convert.ToSingle, so a fractional page font size is accepted.
        page_ck2 = Convert.ToBoolean(ReadInit())
        page_x = Convert.ToInt32(ReadInit())
        page_y = Convert.ToInt32(ReadInit())
        page_w = Convert.ToInt32(ReadInit())
        page_h = Convert.ToInt32(ReadInit())
        page_fn = ReadInit()
        page_fs = Convert.ToSingle(ReadInit())
        page_fb = Convert.ToBoolean(ReadInit())
        page_fi = Convert.ToBoolean(ReadInit())
        page_fu = Convert.ToBoolean(ReadInit())
        page_str1 = ReadInit()
        page_str2 = ReadInit()
        '見出し
        head_ck1 = Convert.ToBoolean(ReadInit())
        ' With head_ck1 above, this group reads entries 284 to 296 in the same order as the page
        ' group.
        head_ck2 = Convert.ToBoolean(ReadInit())
        head_x = Convert.ToInt32(ReadInit())
        head_y = Convert.ToInt32(ReadInit())
        head_w = Convert.ToInt32(ReadInit())
        head_h = Convert.ToInt32(ReadInit())
        head_fn = ReadInit()
        head_fs = Convert.ToSingle(ReadInit())
        head_fb = Convert.ToBoolean(ReadInit())
        head_fi = Convert.ToBoolean(ReadInit())
        head_fu = Convert.ToBoolean(ReadInit())
        head_str1 = ReadInit()
        head_str2 = ReadInit()

        ' Entries 297 to 306, in the order of the sheet block.
        page_tp = Convert.ToInt32(ReadInit())
        page_bm = Convert.ToInt32(ReadInit())
        code_clm = Convert.ToInt32(ReadInit())
        name_clm = Convert.ToInt32(ReadInit())
        category1_clm = Convert.ToInt32(ReadInit())
        category2_clm = Convert.ToInt32(ReadInit())
        advance_clm = Convert.ToInt32(ReadInit())
        namek_clm = Convert.ToInt32(ReadInit())
        advancek_clm = Convert.ToInt32(ReadInit())
        nagashikomi = ReadInit()
        '印刷関連
        print_yakuzai = Convert.ToBoolean(ReadInit())
        ' With print_yakuzai above, this group reads entries 307 to 315.
        print_all = Convert.ToBoolean(ReadInit())
        print_start = Convert.ToInt32(ReadInit())
        print_end = Convert.ToInt32(ReadInit())
        print_paper_size = ReadInit()
        print_houhou = ReadInit()
        print_asc = Convert.ToBoolean(ReadInit())
        print_page_shift1 = Convert.ToInt32(ReadInit())
        print_page_shift2 = Convert.ToInt32(ReadInit())
        'CSV関連
        csv_file_name = ReadInit()
        ' With csv_file_name above, this group reads entries 316 to 318.
        first_line_is_name = Convert.ToBoolean(ReadInit())
        kugiri_kigou = ReadInit()

        index_ul = Convert.ToBoolean(ReadInit())
        ' Index 0 reads entries 320 to 331 and index 14 reads entries 488 to 499, which ends the
        ' table.
        For i = 0 To serstr.Length - 1
            indck1(i) = Convert.ToBoolean(ReadInit())
            indx(i) = Convert.ToInt32(ReadInit())
            indy(i) = Convert.ToInt32(ReadInit())
            indw(i) = Convert.ToInt32(ReadInit())
            indh(i) = Convert.ToInt32(ReadInit())
            indft(i) = ReadInit()
            ' These fields are assigned from String without Convert, so the implicit Visual Basic
            ' conversion applies: 10 becomes 10.0 and False becomes False.
            indfs(i) = ReadInit()
            indfb(i) = ReadInit()
            indfi(i) = ReadInit()
            indfu(i) = ReadInit()
            indkh(i) = ReadInit()
            indkh2(i) = ReadInit()
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Resizes the column arrays to clno entries. clmnm must already be allocated, because its
    ''' Length is read first. Growing preserves all fifteen arrays and gives the new columns default
    ''' values. Shrinking trims only clmnm, and the other arrays keep their old length and contents.
    ''' An equal count changes nothing.
    ''' </summary>
    Public Sub ReDimLayoutSetting(ByVal clno As Integer)
        Dim l As Integer = clmnm.Length
        If l > clno Then
            ReDim Preserve clmnm(clno - 1)
        ElseIf l < clno Then
            ReDim Preserve clmnm(clno - 1)
            ReDim Preserve clmx(clno - 1)
            ReDim Preserve clmy(clno - 1)
            ReDim Preserve clmw(clno - 1)
            ReDim Preserve clmh(clno - 1)
            ReDim Preserve clmck1(clno - 1)
            ReDim Preserve clmck2(clno - 1)
            ReDim Preserve clmck3(clno - 1)
            ReDim Preserve clmft(clno - 1)
            ReDim Preserve clmfs(clno - 1)
            ReDim Preserve clmfb(clno - 1)
            ReDim Preserve clmfi(clno - 1)
            ReDim Preserve clmfu(clno - 1)
            ReDim Preserve clmkh(clno - 1)
            ReDim Preserve clmkh2(clno - 1)
            ' Example: growing from 18 to 20 columns runs i over 18 and 19, giving names C18 and
            ' C19 with clmx 18 and 19; clmck3 is not set here, so it stays False.
            For i As Integer = l To clno - 1
                clmnm(i) = "C" & i
                clmx(i) = i
                clmy(i) = 0
                clmw(i) = 0
                clmh(i) = 0
                clmck1(i) = True
                clmck2(i) = True
                clmft(i) = ""
                clmfs(i) = 0
                clmfb(i) = False
                clmfi(i) = False
                clmfu(i) = False
                clmkh(i) = ""
                clmkh2(i) = ""
            Next
        End If
    End Sub

End Module
