' Builds one Chinese personality summary string from many independent rule tests over shared
' values such as BaZi, SizhuWuhang, WSH, the gb flags and the H counts. Xingge is the entry point:
' it empties the section buffers, runs the three rule routines, and joins the buffers under a
' fixed heading into gstrXingge. Each rule is a standalone If that appends a paragraph, so any
' number of rules can fire, and their text appears in source order. The routines share the public
' string buffers as state, and Xingge_shensha and Xingge_liushen both append to
' gstrXingge_shensha, so they must run in that order after the buffers are cleared. Option Compare
' Text makes every string = and <> test in the module use text comparison instead of binary
' comparison.
Option Compare Text

Module Module7
    ''' <summary>
    ''' Holds the final text. Xingge rebuilds it from scratch by plain assignment, so it needs no
    ''' clearing of its own.
    ''' </summary>
    Public gstrXingge As String
    ''' <summary>
    ''' Collects the paragraphs appended by Xingge_biaomian. In the joined result it comes after the
    ''' gstrXingge_shensha block.
    ''' </summary>
    Public gstrXingge_biaomian As String
    ''' <summary>
    ''' Receives the paragraphs of both Xingge_shensha and Xingge_liushen, in that call order, and
    ''' forms the visible block that follows the heading.
    ''' </summary>
    Public gstrXingge_shensha As String
    ''' <summary>
    ''' Cleared and joined right after the heading, but none of the three rule routines here appends
    ''' to it. The Xingge_liushen paragraphs go into gstrXingge_shensha.
    ''' </summary>
    Public gstrXingge_liushen As String
    ''' <summary>
    ''' Cleared and joined last. None of the rule routines in this module assigns it any text.
    ''' </summary>
    Public gstrXingge_zonghe As String

    ''' <summary>
    ''' Every rule appends with &amp;, so clearing must come first; calling Xingge twice without it
    ''' would repeat earlier paragraphs. Xingge_shensha must run before Xingge_liushen because both
    ''' write to the same buffer, and the output order follows the call order.
    ''' </summary>
    Public Sub Xingge()
        Xingge_clear()
        Xingge_biaomian()
        Xingge_shensha()
        Xingge_liushen()

        ' Assigning with = discards any earlier result. The single vbCrLf puts the first paragraph
        ' on its own line.
        gstrXingge = "性格简评：" & vbCrLf
        ' The buffers are joined as liushen, shensha, biaomian, zonghe. Because the liushen text
        ' sits in the shensha buffer, the visible order is Xingge_shensha paragraphs, then
        ' Xingge_liushen paragraphs, then Xingge_biaomian paragraphs.
        gstrXingge = gstrXingge & gstrXingge_liushen & gstrXingge_shensha & gstrXingge_biaomian & gstrXingge_zonghe

    End Sub

    ''' <summary>
    ''' Resets only the four section buffers; gstrXingge is overwritten in Xingge.
    ''' </summary>
    Sub Xingge_clear()
        gstrXingge_biaomian = ""
        gstrXingge_shensha = ""
        gstrXingge_liushen = ""
        gstrXingge_zonghe = ""

    End Sub

    ''' <summary>
    ''' Uses three kinds of test. First, gbBaziTiangan(3, k) flags for k = 1 to 10, two placed
    ''' before each element group. Second, element groups keyed on StrTianganWuXing(BaZi(5)) equal
    ''' to 木, 火, 土, 金 and 水; each group uses the SizhuWuhang index paired with its element (1, 3, 4,
    ''' 0 and 2). Third, ten gbGanLiuQin/LQG blocks at the end. Every test stands alone, and each
    ''' paragraph ends in two vbCrLf, where + joins strings, leaving a blank line between
    ''' paragraphs.
    ''' </summary>
    Sub Xingge_biaomian()

        ' The gbBaziTiangan rules never check the element, so they fire on their flag alone, in
        ' addition to any element rule below.
        If gbBaziTiangan(3, 1) Then gstrXingge_biaomian = gstrXingge_biaomian & "有仁慈恻隐之心, 柔顺而爱好和平, 有上进心, 好华美事物, 具风雅性格," _
                                                      & "进退有情有义, 处事负责, 但缺乏敏捷的应变能力。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 2) Then gstrXingge_biaomian = gstrXingge_biaomian & "性格柔顺, 喜行善事, 有利人益我之仁心, 且有同情心, 性情和蔼，" _
                                                      & "善与人结交朋友, 外表谦虚, 但内心占有欲望强烈。" & vbCrLf + vbCrLf

        ' Range test of 2 to 4 inclusive on SizhuWuhang(1). At exactly 4 it can fire together with
        ' the next rule: SizhuWuhang(1) = 4, StrDizhiWuXing(BaZi(4)) = "木" and WSH(1) True append
        ' both paragraphs.
        If StrTianganWuXing(BaZi(5)) = "木" And SizhuWuhang(1) <= 4 And SizhuWuhang(1) >= 2 And (WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                     & "其人有主见, 肯接受他人意见, 慈祥恺悌, 济物利人, 宅心仁厚, 端庄秀丽, " _
                                                     & "福源深广, 老尤健康。" & vbCrLf + vbCrLf

        ' And binds tighter than Or, so the parentheses read (StrDizhiWuXing(BaZi(4)) = "木" And
        ' count = 4) Or count > 4. A count of 5 passes whatever BaZi(4) gives, while a count of
        ' exactly 4 also needs the 木 match. Every element group repeats this shape with its own
        ' index.
        If StrTianganWuXing(BaZi(5)) = "木" And (StrDizhiWuXing(BaZi(4)) = "木" And SizhuWuhang(1) = 4 Or SizhuWuhang(1) > 4) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "性情偏执, 刚强不屈, 太过自信, 难以合群, 容易因外来刺激而激动," _
                                                    & "有嫉妒心, 一生阻碍较多 。" & vbCrLf + vbCrLf

        ' Fires only when gintTianganWuhang(1) is at most 2 and gintDizhiWuhang(1) is exactly 0.
        ' Every element group tests this pair of arrays at its own index.
        If StrTianganWuXing(BaZi(5)) = "木" And gintTianganWuhang(1) <= 2 And gintDizhiWuhang(1) = 0 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "意志薄弱, 易为外力所支配, 处事缺乏条理, 易斤斤计较而无大志。" & vbCrLf + vbCrLf

        ' SizhuWuhang(3) must be at least 3 while SizhuWuhang(0) stays at most 2. For example, 3
        ' and 2 pass, but 3 and 3 fail.
        If StrTianganWuXing(BaZi(5)) = "木" And SizhuWuhang(3) >= 3 And SizhuWuhang(0) <= 2 And (WSH(0) Or WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "为人豪爽, 资质聪敏, 长相秀丽, 天赋特厚, 思想远大, 心性和平, " _
                                                    & "能在社会上占有相当地位, 众望所归. 也要注意小聪明之流露, " _
                                                    & "其人喜饰外表, 自我陶醉, 个性敏感, 审美观念浓厚, 但具强烈之虚荣心。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "木" And SizhuWuhang(4) >= 3 And SizhuWuhang(2) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "不切实际, 承诺常常落空, 过于自信且有些自负, 对于钱财物质感情很执着, " _
                                                    & "对人虽有好意, 但事后常有疑心他人之毛病。" & vbCrLf + vbCrLf

        ' Shares the SizhuWuhang(2) <= 2 cap and the WSH(4)/WSH(3)/WSH(2) test with the rule
        ' above. With both SizhuWuhang(4) and SizhuWuhang(0) at 3 or more, both paragraphs are
        ' appended.
        If StrTianganWuXing(BaZi(5)) = "木" And SizhuWuhang(0) >= 3 And SizhuWuhang(2) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "其人思想清高, 带几分傲气, 很容易因受挫折而灰心丧气。" & vbCrLf + vbCrLf

        ' The difference test needs SizhuWuhang(2) strictly above SizhuWuhang(1): 3 against 2
        ' gives 1 and fires, while 3 against 3 gives 0 and does not. This rule has no WSH
        ' condition.
        If StrTianganWuXing(BaZi(5)) = "木" And SizhuWuhang(2) >= 3 And SizhuWuhang(3) <= 2 And SizhuWuhang(2) - SizhuWuhang(1) >= 1 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "思想经常改变, 好奇心重, 做事疏忽怠慢, 易见异思迁。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 3) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                      & "性情急躁, 重表现, 性喜多辩论, 比较冲动, 说话急促, 不善考虑, 自尊心强。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 4) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                      & "生性柔和, 消极, 重牺牲, 万事顾虑周到, 思维细腻, 富有同情心与智慧, " _
                                                      & "有进取心, 但多疑与心机是其缺点。" & vbCrLf + vbCrLf

        ' The 火 group uses index 3 throughout: this range test on SizhuWuhang(3), the 4-or-above
        ' test next, and gintTianganWuhang(3) with gintDizhiWuhang(3) after that.
        If StrTianganWuXing(BaZi(5)) = "火" And SizhuWuhang(3) <= 4 And SizhuWuhang(3) >= 2 And (WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "有辞让端谨之风, 恭敬谦和之气, 言行稍有急躁, 出手大方, 善写文章, " _
                                                    & "做事明快, 富有创造力。" & vbCrLf + vbCrLf

        ' Same precedence as the 木 case: SizhuWuhang(3) = 5 passes outright, while 4 also needs
        ' StrDizhiWuXing(BaZi(4)) = "火".
        If StrTianganWuXing(BaZi(5)) = "火" And (StrDizhiWuXing(BaZi(4)) = "火" And SizhuWuhang(3) = 4 Or SizhuWuhang(3) > 4) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "性情暴躁, 易于冲动, 事后常常后悔; 夫妇间虽非怨偶, 终苦琴瑟失和, " _
                                                    & "宜修心养性, 调和理智情感。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "火" And gintTianganWuhang(3) <= 2 And gintDizhiWuhang(3) = 0 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "性情好机巧, 做事轻重失调, 有始无终, 喜走极端, 钱财聚散匆匆, " _
                                                        & "为人处事欠圆通而惹人反感, 于前途有碍。" & vbCrLf + vbCrLf

        ' The underscore before Then keeps this a single-line If. Beyond the caps, SizhuWuhang(1)
        ' must exceed SizhuWuhang(3) by at least one, so 4 against 3 passes but 3 against 3 fails.
        If StrTianganWuXing(BaZi(5)) = "火" And SizhuWuhang(1) >= 3 And SizhuWuhang(2) <= 2 And (WSH(0) Or WSH(1) Or WSH(2)) And SizhuWuhang(1) - SizhuWuhang(3) >= 1 _
                                                        Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "擅机变之才华, 百变权谋, 精打细算, 矜夸自负, 多好冒险, " _
                                                        & "又喜见异思迁. 如能改变这些缺点, 可达成志愿, 有所发展。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "火" And SizhuWuhang(4) >= 3 And SizhuWuhang(1) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "性急口快, 天真, 凡事不能保守秘密, 言行反复不一, 行动不太稳重, " _
                                                        & "如能遇寅卯辰木运的话, 可得良好影响。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "火" And SizhuWuhang(0) >= 3 And SizhuWuhang(2) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "性情暴躁, 自负心强, 喜怒无常, 言语行动冒失, 易遭毁谤打击。" & vbCrLf + vbCrLf

        ' Needs SizhuWuhang(2) at least 3 while both SizhuWuhang(4) and SizhuWuhang(3) stay at
        ' most 2. The last 土 rule repeats this paragraph text.
        If StrTianganWuXing(BaZi(5)) = "火" And SizhuWuhang(2) >= 3 And SizhuWuhang(4) <= 2 And SizhuWuhang(3) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "其人喜好机巧, 计划常变, 名至而实不归, 做事时有挫折。" & vbCrLf + vbCrLf

        ' The 土 group opens with flags (3, 5) and (3, 6), again independent of the element test.
        If gbBaziTiangan(3, 5) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                      & "诚实厚重, 性情笃实沉稳, 为人直来直去。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 6) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "重视内涵, 多才多艺, 行事依循规律, 用心规矩, 然度量欠广, 易生疑心。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "土" And SizhuWuhang(4) <= 4 And SizhuWuhang(4) >= 2 And (WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "讲信用, 诚实, 敦厚至诚, 言行相顾, 责任感强, 度量宽广," _
                                                    & "自信心强, 性喜安静, 不喜权势, 待人随和, 少年老成, 富有耐心, " _
                                                    & "并有坚韧之性。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "土" And (StrDizhiWuXing(BaZi(4)) = "土" And SizhuWuhang(4) = 4 Or SizhuWuhang(4) > 4) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "固执己见, 性情偏屈, 随机应变能力差, 喜欢独居, 有避世脱俗之念, " _
                                                    & "工作往往不为人知, 朋友很少。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "土" And gintTianganWuhang(4) <= 2 And gintDizhiWuhang(4) = 0 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "退缩怕事, 较为自私, 缺乏诚心与信用, 神秘莫测。" & vbCrLf + vbCrLf

        ' This rule checks only WSH(3) Or WSH(4), unlike the three-way WSH tests nearby.
        ' SizhuWuhang(1) must also exceed SizhuWuhang(4), as with 4 against 3.
        If StrTianganWuXing(BaZi(5)) = "土" And SizhuWuhang(1) >= 3 And SizhuWuhang(0) <= 2 And (WSH(3) Or WSH(4)) And SizhuWuhang(1) - SizhuWuhang(4) >= 1 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "做事事倍功半, 反应缓慢, 一生多劳碌。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "土" And SizhuWuhang(3) >= 3 And SizhuWuhang(2) <= 2 And (WSH(0) Or WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "很讲义气, 但缺乏社交手腕, 与人亲切, 但又多疑心, 自私与斤斤计较是其缺点。" & vbCrLf + vbCrLf
        
        If StrTianganWuXing(BaZi(5)) = "土" And SizhuWuhang(0) >= 3 And SizhuWuhang(3) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "思想清高, 喜做事, 重信义, 性情刚强带几分燥气, 具有感性," _
                                                        & "任性不拘, 忍耐力小。" & vbCrLf + vbCrLf

        ' Text identical to the last 火 rule, and the conditions differ only in the element
        ' compared with StrTianganWuXing(BaZi(5)).
        If StrTianganWuXing(BaZi(5)) = "土" And SizhuWuhang(2) >= 3 And SizhuWuhang(4) <= 2 And SizhuWuhang(3) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "其人喜好机巧, 计划常变, 名至而实不归, 做事时有挫折。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 7) Then gstrXingge_biaomian = gstrXingge_biaomian _
                            & "精神粗旷豪爽, 义气轻燥, 性情刚烈而重义气, 个性好胜, 具有破坏性, 人缘佳, 容易相处。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 8) Then gstrXingge_biaomian = gstrXingge_biaomian _
                            & "性情较阴沉, 温润秀气, 重感情, 虚荣心强而爱好面子, 有强烈的自尊心, 气质佳, 但缺乏强烈的意志力。" & vbCrLf + vbCrLf

        ' The 金 group uses index 0: here a 2 to 4 range on SizhuWuhang(0) with WSH(1) or WSH(2).
        If StrTianganWuXing(BaZi(5)) = "金" And SizhuWuhang(0) <= 4 And SizhuWuhang(0) >= 2 And (WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "其人仗义疏财, 勇敢豪杰, 知廉耻, 处事有决断力, 有人品与权威, " _
                                                    & "善于交际, 爱好文学, 艺术, 音乐, 富有才干。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "金" And (StrDizhiWuXing(BaZi(4)) = "金" And SizhuWuhang(0) = 4 Or SizhuWuhang(0) > 4) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "其人好勇无谋, 重义气, 言多语速快, 临事易冲动, " _
                                                    & "容易因太刚强而遭受挫折。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "金" And gintTianganWuhang(0) <= 2 And gintDizhiWuhang(0) = 0 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "遇事忧疑, 寡言慎语, 遇挫折易灰心。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "金" And SizhuWuhang(1) >= 3 And SizhuWuhang(0) <= 2 And (WSH(3) Or WSH(4)) And SizhuWuhang(1) - SizhuWuhang(0) >= 1 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "对财利很在乎, 难得吃亏, 言行不能相顾。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "金" And SizhuWuhang(3) >= 3 And SizhuWuhang(2) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "做事缺乏耐心, 交友时合时分. 如果金火并旺, 刚直不阿," _
                                                        & "忠于所事, 善与人同, 众望所归。" & vbCrLf + vbCrLf

        ' Tests WSH(0) Or WSH(1), the opposite side from the WSH(4)/WSH(3)/WSH(2) checks on the
        ' rules around it.
        If StrTianganWuXing(BaZi(5)) = "金" And SizhuWuhang(4) >= 3 And SizhuWuhang(1) <= 2 And (WSH(0) Or WSH(1)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                    & "心中无主见, 易见风转舵, 作事无长远计划。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "金" And SizhuWuhang(2) >= 3 And SizhuWuhang(4) <= 2 And SizhuWuhang(0) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                        & "为人聪明, 刚强而任性, 患得患失之心重, 自信太强。" & vbCrLf + vbCrLf


        ' The 水 group opens with flags (3, 9) and (3, 10), which fire regardless of element.
        If gbBaziTiangan(3, 9) Then gstrXingge_biaomian = gstrXingge_biaomian _
                            & "有依赖心, 乐观, 向外, 度量宽广, 富于勇气, 聪明又任性。" & vbCrLf + vbCrLf

        If gbBaziTiangan(3, 10) Then gstrXingge_biaomian = gstrXingge_biaomian _
                            & "平静, 柔和, 内向, 勤勉力行, 然爱好猜忌, 注重原则, 并且有重情调, 喜钻牛角尖的倾向。" & vbCrLf + vbCrLf


        If StrTianganWuXing(BaZi(5)) = "水" And SizhuWuhang(2) <= 4 And SizhuWuhang(2) >= 2 And (WSH(1) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                  & "调和旺相, 有智慧, 度量宽大, 性情善良, 思维细密, 深谋远虑, " _
                                                  & "有见识学问, 记忆力强。" & vbCrLf + vbCrLf

        ' By precedence, SizhuWuhang(2) above 4 suffices alone; exactly 4 also needs
        ' StrDizhiWuXing(BaZi(4)) = "水".
        If StrTianganWuXing(BaZi(5)) = "水" And (StrDizhiWuXing(BaZi(4)) = "水" And SizhuWuhang(2) = 4 Or SizhuWuhang(2) > 4) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                                    & "为人不拘小节, 性情犹豫, 行动矛盾, 对于外界事物感染迅速," _
                                                    & "以致变化无定, 幻想强烈, 有时言多善辩, 有时沉默缄口。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "水" And gintTianganWuhang(2) <= 2 And gintDizhiWuhang(2) = 0 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                        & "富于依赖心, 易改变计划, 胆小怕事。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "水" And SizhuWuhang(1) >= 3 And SizhuWuhang(0) <= 2 And (WSH(3) Or WSH(4)) And SizhuWuhang(1) - SizhuWuhang(2) >= 1 Then gstrXingge_biaomian = gstrXingge_biaomian _
                                        & "易于义气用事, 性情软弱, 缺乏耐性。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "水" And SizhuWuhang(3) >= 3 And SizhuWuhang(2) <= 2 And (WSH(4) Or WSH(3) Or WSH(2)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                        & "对金钱的处理无条理, 漫无节制, 缺乏自信。" & vbCrLf + vbCrLf

        If StrTianganWuXing(BaZi(5)) = "水" And SizhuWuhang(4) >= 3 And SizhuWuhang(1) <= 2 And (WSH(4) Or WSH(3)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                        & "意志薄弱, 犹疑不决。" & vbCrLf + vbCrLf

        ' The tightest rule in the group: SizhuWuhang(0) must be at least 3 while SizhuWuhang(3),
        ' SizhuWuhang(4) and SizhuWuhang(2) each stay at most 2, plus WSH(0) or WSH(1).
        If StrTianganWuXing(BaZi(5)) = "水" And SizhuWuhang(0) >= 3 And SizhuWuhang(3) <= 2 And SizhuWuhang(4) <= 2 And SizhuWuhang(2) <= 2 And (WSH(0) Or WSH(1)) Then gstrXingge_biaomian = gstrXingge_biaomian _
                                        & "其人有高度的智慧, 反应灵敏, 自信力强, 但不喜欢自己反省, 有些眼高手低。" & vbCrLf + vbCrLf

        ' The ten blocks for k = 1 to 10 each need gbGanLiuQin(k) and at least one of LQG(1, k),
        ' LQG(2, k). Each appends a strengths line and a weaknesses line, separated by one vbCrLf
        ' and followed by a blank line.
        If gbGanLiuQin(1) And (LQG(1, 1) Or LQG(2, 1)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
            & "优点：为人端庄，稳重，正直保守，秉公尚义，负责任，重信用，讲规范，安于本分，重视精神生活，有目标理想，肯服务人群，易得群众爱戴信任。" & vbCrLf _
            & "缺点：往往不够积极，过于保守及优柔寡断，以至临事犹豫不决而常坐失良机。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(2) And (LQG(1, 2) Or LQG(2, 2)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
           & "优点：为人志大进取，坚强果决，嫉恶如仇，见义勇为，抑强扶弱，不善虚饰，具革命性及叛逆性。勇于突破环境，开创新机。举止威严有权，有领导力，可得部属及子女之敬畏。" & vbCrLf _
           & "缺点：个性刚强，时而过于偏激，别人难以适应，因此较少知心朋友，多年友谊亦于一日之间反目。由于好胜心强，对人猜忌而不信任，亦较易树敌招祸。又由于冲动，常致行事粗鲁凶暴。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(3) And (LQG(1, 3) Or LQG(2, 3)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
           & "优点：领悟力强，理想高远，追求完美生活。有独裁倔强个性。自信甚强，斗志昂扬，学习能力强，易成英雄人物。伤官在命，若非多学多能，就是相貌清秀。在自由事业，精密技术、演艺事来方面，易获特殊成功，也可站在台前或从事口才之事业。" & vbCrLf _
           & "缺点：领悟力与兴趣广泛，博而不精。易恃才而骄，不喜世俗礼法拘束，行为易致任性乖张。为达目的，甚或以私害公，伤人而不自知。如原局再财多，则会贪得无厌。好管闲事，易招人误会。男宜克制私欲，以免违反伦理法律，女宜注意修德，以防影响婚嫁。" & vbCrLf + vbCrLf

        End If

        If gbGanLiuQin(4) And (LQG(1, 4) Or LQG(2, 4)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：智慧聪明，有才华，气质高雅，重精神和物质之均衡发展。为人温和，通情达理，不与人争，思想脱俗，对精神生活追求很有目标。感情强，爱好文艺歌舞，凡事能预为长远打算。亦主有口福，善烹调。" & vbCrLf _
    & "缺点：理想高远，易致超脱现实。耐性虽有，体力不足。喜幻想，不喜被拘束。思想清高，自负不凡，内心常觉空虚寂寞。喜吃零食。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(5) And (LQG(1, 5) Or LQG(2, 5)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：言行力求合乎中庸，不喜标新立异及惹是生非。守本分，努力工作，勤俭，任劳任怨。爱护家庭，对妻儿尽责，守信用，能知足。" & vbCrLf _
    & "缺点：爱惜金钱，不免吝啬寡情。过于谨慎，以致魄力不足。行事欠缺恒心，虎头蛇尾过于安分，略嫌刻板。计较小人得失而因小失大。行事欠变通，不免憨真固执。" & vbCrLf + vbCrLf

        End If

        If gbGanLiuQin(6) And (LQG(1, 6) Or LQG(2, 6)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：精力充沛，性情急躁，待人慷慨豪爽。精明干练，善于掌握机会赚钱。擅交际，处事圆滑机智，举止轩昂，言行有威，一生多机缘巧遇，常有意外收获，乐观不怕挫折。" & vbCrLf _
    & "缺点：豪爽慷慨，不大重视金钱，易致奢移浪费。不喜静坐家中，喜外出工作。喜钻营，擅交际，圆滑，多情，女人缘多，易影响家庭婚姻生活。金钱与女人运得失均大，常有意外开销。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(7) And (LQG(1, 7) Or LQG(2, 7)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：为人方正亲切，宽容仁慈，不计仇恨，重名誉，讲人情，能得享现成之福气。重视内涵及气质，追求学问，自远小人，易得名誉，易近宗教。" & vbCrLf _
    & "缺点：较有依赖性。思想天真不切实际。不善于察言观色，常因轻重不分而自讨没趣，又由于好面子而过于矫饰，严重者甚至贪脏枉法。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(8) And (LQG(1, 8) Or LQG(2, 8)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：领悟力极强，感觉敏锐，善于观察，警觉性高并能保密，喜创造，好学艺术，擅长怪招奇术，思想细腻，行事老练，喜怒不形于色，能予异性安全感。" & vbCrLf _
    & "缺点：耐性不足，行事三心二意，常无事空忙。多学少成，思想奇特，标新立异。亦喜抄捷径旁门左道。内向多疑，喜钻牛角尖，喜独处不喜群居及参加社交活动，常予人孤僻之感。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(9) And (LQG(1, 9) Or LQG(2, 9)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：意志坚定，一旦决定某事，决不轻易改变。自尊心强，明分寸，知进退，不做非分之求。自信心强，乐观进取，自我观念极重，与朋友虽保持距离，但重情意。" & vbCrLf _
    & "缺点：刚愎自用，易与人发生争执。自我为先，较不体谅别人。虽与人和睦相处，交友虽多，知心极少，对部属及亲人欠融通。不得人缘，口头虽称赞别人，内心却不服气。" & vbCrLf + vbCrLf
        End If

        If gbGanLiuQin(10) And (LQG(1, 10) Or LQG(2, 10)) Then
            gstrXingge_biaomian = gstrXingge_biaomian _
    & "优点：个性强而突出，口才好，善于在社交场合制造气氛，博人好感。反应灵敏，应变力强。性情矛盾，自我冲突常情绪化，易交朋友，也易失去朋友。" & vbCrLf _
    & "缺点：脾气执拗，不服输，野心大，浮而不实，嫉妒心强，具有双重人格（外表乐观，内心苦恼）。不善理财。男子易对女性多情，对妻子不够体贴，并易因兄弟朋友之事与妻子争执。对朋友慷慨。劫财太多，行事粗鲁，易有勇而无谋。" & vbCrLf + vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Rules here test numeric values against zero, the gender string in Xingbie, and the
    ''' predicates kuigang, Bdizhichong, xianchi, Bdizhihe and yangren on BaZi entries. The tests
    ''' overlap freely, so several related paragraphs can be appended together.
    ''' </summary>
    Sub Xingge_shensha()

        ' A nonzero gTyg also fires the gTyg-only rule further down, so when this rule fires both
        ' paragraphs appear.
        If gXch <> 0 And gTyg <> 0 And gWchg <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                            & "气质文雅, 喜爱文学音乐舞蹈, 怜惜花草虫鱼, 喜爱浪漫脱俗的生活, 易陷于幻想之中。" & vbCrLf + vbCrLf

        If gJx <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                    & "有组织领导才干, 有慑众之威, 一生易有掌权之机。" & vbCrLf + vbCrLf

        If gTdg <> 0 And gYdg <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                    & "其人恺悌慈祥, 为人至诚至厚, 做事公道, 一生少病, 官刑不犯, 逢凶化吉。" & vbCrLf + vbCrLf

        If gTjg <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                    & "聪明好学, 为人正直, 做事专一, 自己或家里有人对宗教或神秘术喜好。" & vbCrLf + vbCrLf

        If gTl <> 0 And gDw <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                    & "宜注意尊纪守法, 谨防刑伤之事及病伤之灾, 遇不利年份尤其要注意。" & vbCrLf + vbCrLf


        If gTyg <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                & "聪明能干, 遇事机灵, 逢凶化吉, 一生少病, 多得贵人帮助。" & vbCrLf + vbCrLf

        ' Xingbie is compared with "男" here and with "女" further down. A string cannot equal both,
        ' so at most one of the two gKgg paragraphs is appended.
        If gKgg <> 0 And Xingbie = "男" Then gstrXingge_shensha = gstrXingge_shensha _
                    & "好攻击性之议论, 有爱干净的嗜好, 心思灵巧, 如格局佳者, 必为富贵腾达之士。" & vbCrLf + vbCrLf

        ' The sum cap needs SizhuWuhang(1) + SizhuWuhang(4) <= 3: 2 and 1 pass, while 2 and 2
        ' fail.
        If gXch <> 0 And SizhuWuhang(2) >= 3 And SizhuWuhang(1) + SizhuWuhang(4) <= 3 Then gstrXingge_shensha = gstrXingge_shensha _
                & "异性缘佳, 但如不加强修养, 控制自己, 也会惹出麻烦。" & vbCrLf + vbCrLf

        ' VB And and Or evaluate both sides, so both Bdizhichong calls run even when kuigang
        ' returns False.
        If kuigang(BaZi(5), BaZi(6)) And (Bdizhichong(BaZi(4), BaZi(6)) Or Bdizhichong(BaZi(6), BaZi(8))) Then gstrXingge_shensha = gstrXingge_shensha _
                    & "其人胆大，敢说敢干，无论面对的是师长还是领导。" & vbCrLf + vbCrLf


        ' The trailing Or lets the condition continue without an underscore. With And binding
        ' tighter than Or, the condition has four alternatives. First, xianchi(BaZi(6), BaZi(2))
        ' with Bdizhihe(BaZi(4), BaZi(2)). Second, xianchi on (6, 4) or (2, 4) with Bdizhihe on
        ' (4, 2) or (4, 6). Third, xianchi(2, 6) with Bdizhihe on (4, 6) or (6, 8). Fourth,
        ' xianchi on (6, 8) or (2, 8) with Bdizhihe(8, 6). Any one alternative appends the
        ' paragraph once.
        If xianchi(BaZi(6), BaZi(2)) And Bdizhihe(BaZi(4), BaZi(2)) Or
        (xianchi(BaZi(6), BaZi(4)) Or xianchi(BaZi(2), BaZi(4))) And (Bdizhihe(BaZi(4), BaZi(2)) Or Bdizhihe(BaZi(4), BaZi(6))) Or
        xianchi(BaZi(2), BaZi(6)) And (Bdizhihe(BaZi(4), BaZi(6)) Or Bdizhihe(BaZi(6), BaZi(8))) Or
        (xianchi(BaZi(6), BaZi(8)) Or xianchi(BaZi(2), BaZi(8))) And Bdizhihe(BaZi(8), BaZi(6)) Then gstrXingge_shensha = gstrXingge_shensha _
                    & "为人风流儒雅，深得异性喜欢。" & vbCrLf + vbCrLf

        If gXch <> 0 And Xingbie = "女" And gbGanLiuQin(2) Then gstrXingge_shensha = gstrXingge_shensha _
                    & "交异性朋友要注意，还要在交往中克制自己。" & vbCrLf + vbCrLf


        If gKgg <> 0 And Xingbie = "女" Then gstrXingge_shensha = gstrXingge_shensha _
                    & "文章好，临事果断，操持能干，巾帼不让须眉。" _
                    & "但心性过度刚强, 因而于婚姻有所影响。" & vbCrLf + vbCrLf

        ' A nonzero gHg always fires the next rule too, so whenever this paragraph is appended,
        ' the gHg-only paragraph follows it.
        If gKw <> 0 And gTyg <> 0 And gHg <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                    & "其人有大智慧, 性情恬静, 品德清高, 是具有追求真理与智慧的超凡入圣之士, " _
                    & "每易为世人钦仰。" & vbCrLf + vbCrLf

        If gHg <> 0 Then gstrXingge_shensha = gstrXingge_shensha _
                & "性情恬静, 雅洁高致, 资质聪敏, 富于文才与艺术性, 性情倾向于哲学宗教, 但不免较为孤独。" & vbCrLf + vbCrLf

        If gYr <> 0 And (WSH(0) Or WSH(1)) Then gstrXingge_shensha = gstrXingge_shensha _
                & "性格大多性急刚暴, 外貌温和, 内情执拗, 对别人采取不信任的态度, " _
                & "主观意识强, 不轻易采纳别人意见, 思想容易走极端. 其人崇尚英雄, " _
                & "义气, 因此也会容易亲近坏人。" & vbCrLf + vbCrLf

        ' yangren must hold for BaZi(5) against both BaZi(2) and BaZi(8), and
        ' StrTianganWuXing(BaZi(5)) must differ from "土".
        If yangren(BaZi(5), BaZi(2)) And yangren(BaZi(5), BaZi(8)) And StrTianganWuXing(BaZi(5)) <> "土" Then gstrXingge_shensha = gstrXingge_shensha _
                    & "其人表里不一。" & vbCrLf + vbCrLf

        If gYr <> 0 And gJx <> 0 And gbGanLiuQin(2) Then gstrXingge_shensha = gstrXingge_shensha _
                    & "威严不屈，纪律严明，军人特性明显，有领导才能。" & vbCrLf + vbCrLf

        ' Fires when gbHg and gbKw are both True at the same index from 1 to 4. True flags at
        ' different indexes, such as gbHg(1) with gbKw(2), do not count.
        If gbHg(1) And gbKw(1) Or gbHg(2) And gbKw(2) Or gbHg(3) And gbKw(3) Or gbHg(4) And gbKw(4) Then gstrXingge_shensha = gstrXingge_shensha _
                    & "喜欢离群索居, 孤独自得。" & vbCrLf + vbCrLf

        ' Each position is paired with one gbWchg index. LiuqinG(0) or LiuqinZ(0, 1) goes with
        ' gbWchg(1), LiuqinZ(1, 1) with gbWchg(2), LiuqinZ(2, 1) with gbWchg(3), and LiuqinG(2) or
        ' LiuqinZ(3, 1) with gbWchg(4). Any matching "食" pair appends the paragraph once.
        If ((LiuqinG(0) = "食" Or LiuqinZ(0, 1) = "食") And gbWchg(1)) Or LiuqinZ(1, 1) = "食" And gbWchg(2) Or (LiuqinZ(2, 1) = "食" And gbWchg(3)) Or ((LiuqinG(2) = "食" Or LiuqinZ(3, 1) = "食") And gbWchg(4)) Then gstrXingge_shensha = gstrXingge_shensha & "思维上乘，雄辩滔滔。" & vbCrLf + vbCrLf

    End Sub

    ''' <summary>
    ''' Every rule here appends to gstrXingge_shensha, after whatever Xingge_shensha added. The
    ''' tests use the H counts, often summed in pairs, the gbLiuQinWSH and gbGanLiuQin flags, the dq
    ''' values, and positional strings in LiuqinG, LiuqinZ and gsSizhu.
    ''' </summary>
    Sub Xingge_liushen()
        ' HXiao must be at least 3 and strictly greater than HBi + HJie. HXiao 3 with HBi 1 and
        ' HJie 1 passes (3 > 2), but with HBi 2 and HJie 1 it fails (3 > 3 is False).
        If HXiao >= 3 And HXiao > HBi + HJie Then gstrXingge_shensha = gstrXingge_shensha _
                        & "灾多福薄, 身体不好, 小时奶少, 不爱吃饭, 人缘薄。" & vbCrLf + vbCrLf

        If gbGanLiuQin(1) And gbGanLiuQin(7) And (WSH(1) Or WSH(2) Or WSH(3)) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "奉公守法，通情达理，重信用，守本分。能吃苦耐劳，行事光明磊落，名誉颇佳。" _
                        & "言语有些木讷，但正直诚恳，不尚时髦，生活节俭保守。有领导能力，易得人尊仰. " _
                        & "能在官场和公职中有所成就, 且幼年温文乖巧, 喜欢读书, 不让父母操心。" & vbCrLf + vbCrLf

        If LQZ(1, 4) And LQZ(1, 8) And gbGanLiuQin(4) And gbGanLiuQin(8) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "易遭灾祸, 性格也会变得酷薄无情。" & vbCrLf + vbCrLf

        ' Overlaps the rule further down that needs HBi + HJie >= 3 and HGuan + HSha = 0. A sum of
        ' 4 with no HGuan or HSha, plus WSH(0) or WSH(1), appends both paragraphs; HGuan + HSha =
        ' 1 appends only this one.
        If (HBi + HJie >= 4 And HGuan + HSha <= 1) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "与六亲不和, 异性缘差, 好打抱不平, 一生多不顺, 只能帮人, 得不到他人帮助, 购买欲强, 很难存住钱。" & vbCrLf + vbCrLf

        ' Needs gbLiuQinWSH(2, 0) True while gbLiuQinWSH(3, 0) and gbLiuQinWSH(4, 0) are both
        ' False.
        If gbLiuQinWSH(2, 0) And Not gbLiuQinWSH(3, 0) And Not gbLiuQinWSH(4, 0) And (WSH(3) Or WSH(4)) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "行事阴沉偏激, 具叛逆性, 容易走极端, 秉性孤独。" & vbCrLf + vbCrLf

        If gbLiuQinWSH(2, 0) And gYr <> 0 And (WSH(0) Or WSH(1) Or WSH(2)) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "作事果敢有魄力, 嫉恶如仇而有威严, 能有大发展。" & vbCrLf + vbCrLf

        ' Needs gbLiuQinWSH(4, 0) with both gbLiuQinWSH(2, 0) and gbLiuQinWSH(2, 1) False, plus
        ' gbGanLiuQin(2).
        If gbLiuQinWSH(4, 0) And Not gbLiuQinWSH(2, 0) And Not gbLiuQinWSH(2, 1) And gbGanLiuQin(2) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "个性外刚内怯, 做事患得患失, 狐疑不决, 而无法完全发挥个人力量, 可能成为一个经济拮据的学者。" & vbCrLf + vbCrLf

        If gbLiuQinWSH(7, 0) And HYin >= 3 Then gstrXingge_shensha = gstrXingge_shensha _
                        & "受到母亲过多的照顾, 而变成溺爱, 因此, 其人往往缺乏独立自主精神. " _
                        & "有利己主义, 又有孤独僻. 母亲健康不良, 或是本人由于某种原因而不得不借用他人之手养大. " _
                        & "本人子女缘薄。" & vbCrLf + vbCrLf


        ' All three positions, LiuqinG(2), LiuqinZ(2, 1) and LiuqinZ(3, 1), must hold "枭".
        If LiuqinG(2) = "枭" And LiuqinZ(2, 1) = "枭" And LiuqinZ(3, 1) = "枭" Then gstrXingge_shensha = gstrXingge_shensha _
                        & "其人晚年易陷于孤独寂寞。" & vbCrLf + vbCrLf

        ' Cannot fire together with the HShang + HShi >= 4 rule below, since here the sum is at
        ' most 1. This rule also needs both dqshangd and dqshid at most 8, while that one needs
        ' only one of them to reach 8.
        If HShang + HShi <= 1 And (WSH(0) Or WSH(1)) And dqshangd <= 8 And dqshid <= 8 Then gstrXingge_shensha = gstrXingge_shensha _
                        & "其智慧才华局促在大脑里, 无法顺利发挥出来, 因而沉默寡言, 本位心很强, " _
                        & "自私心较重, 很难和别人妥协. 又因食伤弱而无法生财, 当然一生劳碌奔波. " _
                        & "如运用其刚毅不屈的个性, 以及独立自主的决心, 很可能创出一番事业来。" & vbCrLf + vbCrLf

        If HBi + HJie >= 3 And (WSH(0) Or WSH(1)) And HGuan + HSha = 0 Then gstrXingge_shensha = gstrXingge_shensha _
                            & "因没有责任和管制, 会顺着自己的个性我行我素; " _
                            & "此种人要么沿着自己的主见在某一方面取得成就, " _
                            & "要么放任自流, 浪荡不羁, 易伤妻财。" & vbCrLf + vbCrLf


        ' Precedence splits this into (HJie = 2 And dqjied = 14) Or (HJie > 2 And dqjied >= 8 And
        ' (WSH(0) Or WSH(1))). HJie 2 with dqjied 14 fires whatever WSH holds, while HJie 3 with
        ' dqjied 8 also needs WSH(0) or WSH(1).
        If HJie = 2 And dqjied = 14 Or HJie > 2 And dqjied >= 8 And (WSH(0) Or WSH(1)) Then gstrXingge_shensha = gstrXingge_shensha _
                            & "其人个性很强, 自以为是, 为人较为冷酷无情, 虽然外貌和蔼可亲, " _
                            & "好象能听从别人意见似的, 其实内心并不如此" _
                            & ", 因此是一个双重个性的人, " _
                            & "不宜从公职, 不大可能和别人一起创业, " _
                            & "不过如顺着自己的个性而作为技术人员, 从军, 情报间谍或发明等, " _
                            & "就会无形只中培养出热忱, 也将对事务的偏激观点有所改变。" & vbCrLf + vbCrLf

        If gbLiuQinWSH(10, 0) And (gbGanLiuQin(3) Or gbGanLiuQin(4)) Then gstrXingge_shensha = gstrXingge_shensha _
                        & "会乐意帮助别人或关心他人, 甚得人缘, 但也需注意不要让人误解而滋生出其他事来。" & vbCrLf + vbCrLf

        If gbLiuQinWSH(4, 0) And (WSH(1) Or WSH(2) Or WSH(0)) Then gstrXingge_shensha = gstrXingge_shensha _
                            & "有福禄, 好饮食, 财厚食丰, 宽宏大量, 一生优游自逸。" & vbCrLf + vbCrLf

        If HShang + HShi >= 4 And (dqshangd >= 8 Or dqshid >= 8) And (WSH(3) Or WSH(4)) Then gstrXingge_shensha = gstrXingge_shensha _
                            & "喜怒哀乐易行于外, 心中有话藏不住, 作事喜欢高谈阔论, " _
                            & "如果经营事业, 往往会对事物的看法抱持过于乐观的态度而导致失败。" & vbCrLf + vbCrLf

        If LiuqinG(1) = "官" And (WSH(1) Or WSH(0)) Then gstrXingge_shensha = gstrXingge_shensha _
                            & "受父母痛爱, 一生少劳苦, 为人正直尽则, 重信讲义, 也主兄弟姐妹有功名。" & vbCrLf + vbCrLf

        If HZCai + HPCai >= 3 And (WSH(4) Or WSH(3)) Then gstrXingge_shensha = gstrXingge_shensha & "想像力丰富，实践力不足。为人慷慨喜交际，注重生活享受，虚荣心强，对物质喜新厌旧。意志力不强，易受人左右。" & vbCrLf + vbCrLf

        If (gbGanLiuQin(5) Or gbGanLiuQin(6)) And (WSH(1) Or WSH(0)) And Not gbLiuQinWSH(5, 0) And Not gbLiuQinWSH(6, 0) Then gstrXingge_shensha = gstrXingge_shensha & "理财观念差，不重视金钱，钱财处理不佳。且进退拿捏失据，易因小失大。喜投机，野心大，好赌，但逢赌必输。" & vbCrLf + vbCrLf


        If (gbGanLiuQin(5) Or gbGanLiuQin(6)) And (gbGanLiuQin(7) Or gbGanLiuQin(8)) And (WSH(4) Or WSH(3)) Then gstrXingge_shensha = gstrXingge_shensha & "为人聪明，但常常聪明反被聪明误。幻想多而实践力不足，行事乏魄力，缺责任心，尊严及面子常受打击。注重享受，逃避工作负担。不喜读书，书本无缘，读书不易专心，求学过程易有波折或停顿。" & vbCrLf + vbCrLf


        ' The sum threshold of 3 overlaps the >= 4 rule above. At a sum of 4 or more, with that
        ' rule's dq and WSH tests met, both paragraphs are appended.
        If (gbGanLiuQin(3) Or gbGanLiuQin(4)) And Not gbGanLiuQin(7) And Not gbGanLiuQin(8) And HShang + HShi >= 3 Then gstrXingge_shensha = gstrXingge_shensha _
                            & "大多聪明傲物, 藐视法令, 自视不凡, 稍带虚荣心, 喜欢高谈阔论, " _
                            & "不喜受拘束与管制, 位居人上则苛克严厉, 位居人下则目无法令。" & vbCrLf + vbCrLf

        If gbGanLiuQin(3) And gbGanLiuQin(7) And Not gbGanLiuQin(5) And Not gbGanLiuQin(6) And (gbZhiLiuQin(5) Or gbZhiLiuQin(6)) Then gstrXingge_shensha = gstrXingge_shensha & "才华纵横，英华发外而知收敛。责任心重，爱面子。事业心重，肯上进，敢冲刺。" & vbCrLf + vbCrLf


        If gbGanLiuQin(3) And gbGanLiuQin(1) And Not gbGanLiuQin(7) And Not gbGanLiuQin(8) Then gstrXingge_shensha = gstrXingge_shensha & "意志不坚，易消沉不振。多心机诡诈，且易判断错误，故行事常常多谋少遂。易犯口舌、官司。" & vbCrLf + vbCrLf


        If HYin + HXiao >= 4 And HBi + HJie <= 2 And (WSH(0) Or WSH(1)) Then gstrXingge_shensha = gstrXingge_shensha & "有仁慈之心，心肠善，但个性较迟钝，动作欠灵敏，求安逸。心性郁闷不开朗，易悲观，自寻烦恼，常失眠，甚至心智不清，神经衰弱。社交能力差，事事客气，不易求人，重信用，爱面子，喜他人奉承，缺决断力。" & vbCrLf + vbCrLf

        If gbGanLiuQin(2) And gbGanLiuQin(7) And (WSH(1) Or WSH(2) Or WSH(3)) Then gstrXingge_shensha = gstrXingge_shensha & "心直口快，倔强急燥，行事干净俐落，言而有信，行事积极，但不擅长交际应酬。讲义气，爱恨分明，不易忍气吞声，路见不平好管闲事。" & vbCrLf + vbCrLf


        ' Whenever this fires and gbGanLiuQin(4) is True, the gbGanLiuQin(4) rule further down
        ' also fires, since its conditions are a subset.
        If (gbGanLiuQin(3) Or gbGanLiuQin(4)) And (gbGanLiuQin(5) Or gbGanLiuQin(6)) And Not gbGanLiuQin(7) And Not gbGanLiuQin(8) Then gstrXingge_shensha = gstrXingge_shensha & "头脑聪明灵活，精巧能干，会做生意。长袖善舞。但因欲望强，不易满足，故而每天忙碌，追求实利。个性开朗，富正义感，豪爽好施，故人缘佳，异性缘亦佳。女性食伤生财，在家呆不住，喜往外跑，精于生计。" & vbCrLf + vbCrLf

        If gbGanLiuQin(1) And gbGanLiuQin(2) And (WSH(2) Or WSH(3) Or WSH(4)) Then gstrXingge_shensha = gstrXingge_shensha & "性情不定，作事没主见，易受人左右，宗教信仰不坚定。" & vbCrLf + vbCrLf

        If gbGanLiuQin(4) And gbGanLiuQin(2) And gbLiuQinWSH(4, 0) Then gstrXingge_shensha = gstrXingge_shensha & "口才好，说服力强，讲义气，判断明，智勇双全，求贵之造。年轻时若误入歧途，亦必浪子回头。个性有时稍嫌刚愎自用，但因有制，能收敛克己、做事知进退之机，能掌权。" & vbCrLf + vbCrLf

        ' Needs both LQG(0, 7) and gbxiyin True; the appended sentence is fixed text.
        If LQG(0, 7) And gbxiyin Then gstrXingge_shensha = gstrXingge_shensha & "年柱正印且为喜用, 多指生于富贵之家, 读书学业佳，购买欲强, 自尊心强, 喜饰外表。" & vbCrLf + vbCrLf

        If gbGanLiuQin(4) And (gbGanLiuQin(5) Or gbGanLiuQin(6)) Then gstrXingge_shensha = gstrXingge_shensha & "食神生财, 人缘佳。" & vbCrLf + vbCrLf

        ' Compares gsSizhu(3) with four two-character strings, and any one match appends the
        ' paragraph.
        If gsSizhu(3) = "乙未" Or gsSizhu(3) = "丙戌" Or gsSizhu(3) = "辛丑" Or gsSizhu(3) = "壬辰" Then gstrXingge_shensha = gstrXingge_shensha & "一生多忧少乐，即是富贵也不免孤独，平时言少有理，心慈性慢。" & vbCrLf + vbCrLf
    End Sub

End Module
