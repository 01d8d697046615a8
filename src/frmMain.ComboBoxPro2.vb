Option Compare Text

Partial Class frmMain
    Inherits Form

    ''' <summary>
    ''' Refills the county list for the province named in ComboBoxPro and preselects that
    ''' province's capital. Six provinces are matched: 辽宁, 吉林, 黑龙江, 内蒙古, 江苏 and 山东. For any
    ''' other text, including an empty box, no branch runs and ComboBoxCou keeps whatever list
    ''' and text it already had.
    ''' </summary>
    Private Sub ComboBoxPro2()


        ' The province literals tested below (辽宁, 吉林, 黑龙江, 内蒙古, 江苏, 山东 and 安徽) are all different,
        ' so at most one branch runs. The branches are tried top to bottom, and the order of the
        ' ElseIfs does not change which one matches.
        Dim aa As String
        ' The province is read from Text, not from the selected item, so typed text is matched
        ' the same way as a picked entry. It is read once, so every comparison below tests the
        ' same value.
        aa = ComboBoxPro.Text
        ' Because of Option Compare Text at the top of the file, these comparisons are textual
        ' rather than binary. The text must still be the bare name: "辽宁省" would match no
        ' branch.
        If aa = "辽宁" Then
            ' Clear must come before the Adds. Without it, a second pick would append to the
            ' previous province's entries, and the preselected text could then match a
            ' leftover entry.
            ComboBoxCou.Items.Clear()
            ' Each entry is the prefecture name followed by the place, and each prefecture's
            ' seat comes first. This branch adds 57 entries, with index 0 being 沈阳市区. The
            ' strings go into the list exactly as written, so anything matched against
            ' ComboBoxCou.Text has to use the same spelling.
            ComboBoxCou.Items.Add("沈阳市区")
            ' The other 沈阳 entries follow the seat at indices 1 to 4. Because 沈阳 contributes five
            ' entries in all, 大连市区 lands at index 5.
            ComboBoxCou.Items.Add("沈阳辽中县")
            ComboBoxCou.Items.Add("沈阳康平县")
            ComboBoxCou.Items.Add("沈阳法库县")
            ComboBoxCou.Items.Add("沈阳新民市")
            ' 大连 adds seven entries at indices 5 to 11, so 鞍山市区 starts at index 12. Inserting or
            ' removing any Add in this branch shifts the index of every later entry by one.
            ComboBoxCou.Items.Add("大连市区")
            ComboBoxCou.Items.Add("大连旅顺口区")
            ComboBoxCou.Items.Add("大连金州区")
            ComboBoxCou.Items.Add("大连长海县")
            ComboBoxCou.Items.Add("大连瓦房店市")
            ComboBoxCou.Items.Add("大连普兰店市")
            ComboBoxCou.Items.Add("大连庄河市")
            ' From here the group sizes run 4, 3, 3, 4, 4, 3, 3, 3, 3, 6, 5 and 4, after 5 for 沈阳
            ' and 7 for 大连. These fourteen prefectures sum to the 57 entries of this branch.
            ComboBoxCou.Items.Add("鞍山市区")
            ComboBoxCou.Items.Add("鞍山台安县")
            ComboBoxCou.Items.Add("鞍山岫岩县")
            ComboBoxCou.Items.Add("鞍山海城市")
            ComboBoxCou.Items.Add("抚顺市区")
            ComboBoxCou.Items.Add("抚顺新宾县")
            ComboBoxCou.Items.Add("抚顺清原县")
            ComboBoxCou.Items.Add("本溪市区")
            ComboBoxCou.Items.Add("本溪本溪县")
            ComboBoxCou.Items.Add("本溪桓仁县")
            ComboBoxCou.Items.Add("丹东市区")
            ComboBoxCou.Items.Add("丹东宽甸县")
            ComboBoxCou.Items.Add("丹东东港市")
            ComboBoxCou.Items.Add("丹东凤城市")
            ComboBoxCou.Items.Add("锦州市区")
            ComboBoxCou.Items.Add("锦州黑山县")
            ComboBoxCou.Items.Add("锦州义县")
            ComboBoxCou.Items.Add("锦州凌海市")
            ComboBoxCou.Items.Add("营口市区")
            ComboBoxCou.Items.Add("营口盖州市")
            ComboBoxCou.Items.Add("营口大石桥市")
            ComboBoxCou.Items.Add("阜新市区")
            ComboBoxCou.Items.Add("阜新阜新县")
            ComboBoxCou.Items.Add("阜新彰武县")
            ComboBoxCou.Items.Add("辽阳市区")
            ComboBoxCou.Items.Add("辽阳辽阳县")
            ComboBoxCou.Items.Add("辽阳灯塔市")
            ComboBoxCou.Items.Add("盘锦市区")
            ComboBoxCou.Items.Add("盘锦大洼县")
            ComboBoxCou.Items.Add("盘锦盘山县")
            ' This group does not follow the 市区 pattern: its first entry is 铁岭铁岭市.
            ComboBoxCou.Items.Add("铁岭铁岭市")
            ' The five entries before 铁岭 bring the running count to 42, so 铁岭铁岭市 sits at index 42
            ' and the six 铁岭 entries run to index 47.
            ComboBoxCou.Items.Add("铁岭铁岭县")
            ComboBoxCou.Items.Add("铁岭西丰县")
            ComboBoxCou.Items.Add("铁岭昌图县")
            ComboBoxCou.Items.Add("铁岭调兵山市")
            ComboBoxCou.Items.Add("铁岭开原市")
            ComboBoxCou.Items.Add("朝阳市区")
            ' 朝阳 is the prefecture prefix here, so 朝阳朝阳县 repeats the name. Each entry is plain
            ' concatenated text, and nothing in this method splits it back into prefecture and
            ' county.
            ComboBoxCou.Items.Add("朝阳朝阳县")
            ComboBoxCou.Items.Add("朝阳建平县")
            ComboBoxCou.Items.Add("朝阳北票市")
            ComboBoxCou.Items.Add("朝阳凌源市")
            ComboBoxCou.Items.Add("葫芦岛市区")
            ComboBoxCou.Items.Add("葫芦岛绥中县")
            ComboBoxCou.Items.Add("葫芦岛建昌县")
            ' 葫芦岛兴城市 is the last Add, at index 56. That index is the entry count, 57, minus one.
            ComboBoxCou.Items.Add("葫芦岛兴城市")
            ' This is set only after all Adds, so the text names an entry in the new list. It
            ' must stay identical to one of the strings added above, which here is the first.
            ComboBoxCou.Text = "沈阳市区"
        ElseIf aa = "吉林" Then
            ' This branch follows the same order as the 辽宁 branch: Clear first, then the Adds,
            ' then Text. The list therefore never mixes two provinces' entries.
            ComboBoxCou.Items.Clear()
            ComboBoxCou.Items.Add("长春市区")
            ComboBoxCou.Items.Add("长春农安县")
            ComboBoxCou.Items.Add("长春九台市")
            ComboBoxCou.Items.Add("长春榆树市")
            ComboBoxCou.Items.Add("长春德惠市")
            ' The seat entry of this prefecture is 吉林市区, while its counties use the longer prefix
            ' 吉林市, as in 吉林市永吉县. Comparisons against these entries are on whole strings, so each
            ' must be spelled exactly as written here.
            ComboBoxCou.Items.Add("吉林市区")
            ComboBoxCou.Items.Add("吉林市永吉县")
            ComboBoxCou.Items.Add("吉林市蛟河市")
            ComboBoxCou.Items.Add("吉林市桦甸市")
            ComboBoxCou.Items.Add("吉林市舒兰市")
            ComboBoxCou.Items.Add("吉林市磐石市")
            ' Counting from 0, 四平市区 is index 11, because five 长春 entries and six 吉林市 entries come
            ' before it.
            ComboBoxCou.Items.Add("四平市区")
            ComboBoxCou.Items.Add("四平梨树县")
            ComboBoxCou.Items.Add("四平伊通县")
            ComboBoxCou.Items.Add("四平公主岭市")
            ComboBoxCou.Items.Add("四平双辽市")
            ComboBoxCou.Items.Add("辽源市区")
            ComboBoxCou.Items.Add("辽源东丰县")
            ComboBoxCou.Items.Add("辽源东辽县")
            ComboBoxCou.Items.Add("通化市区")
            ComboBoxCou.Items.Add("通化通化县")
            ComboBoxCou.Items.Add("通化辉南县")
            ComboBoxCou.Items.Add("通化柳河县")
            ComboBoxCou.Items.Add("通化梅河口市")
            ComboBoxCou.Items.Add("通化集安市")
            ComboBoxCou.Items.Add("白山市区")
            ComboBoxCou.Items.Add("白山抚松县")
            ComboBoxCou.Items.Add("白山靖宇县")
            ComboBoxCou.Items.Add("白山长白县")
            ComboBoxCou.Items.Add("白山临江市")
            ComboBoxCou.Items.Add("松原市区")
            ComboBoxCou.Items.Add("松原长岭县")
            ComboBoxCou.Items.Add("松原乾安县")
            ComboBoxCou.Items.Add("松原扶余县")
            ' 白城市区 is index 34. 长春, 吉林市, 四平, 辽源, 通化, 白山 and 松原 supply 5, 6, 5, 3, 6, 5 and 4
            ' entries ahead of it.
            ComboBoxCou.Items.Add("白城市区")
            ComboBoxCou.Items.Add("白城镇赉县")
            ComboBoxCou.Items.Add("白城通榆县")
            ComboBoxCou.Items.Add("白城洮南市")
            ComboBoxCou.Items.Add("白城大安市")
            ' The 延边州 group has no 市区 entry. It lists only county-level cities and counties.
            ComboBoxCou.Items.Add("延边州延吉市")
            ' 延吉市 is index 39, and the eight 延边州 entries fill indices 39 to 46. This branch ends
            ' with 47 entries across nine prefectures.
            ComboBoxCou.Items.Add("延边州图们市")
            ComboBoxCou.Items.Add("延边州敦化市")
            ComboBoxCou.Items.Add("延边州珲春市")
            ComboBoxCou.Items.Add("延边州龙井市")
            ComboBoxCou.Items.Add("延边州和龙市")
            ComboBoxCou.Items.Add("延边州汪清县")
            ComboBoxCou.Items.Add("延边州安图县")
            ' Must equal the first string of this branch exactly.
            ComboBoxCou.Text = "长春市区"

        ElseIf aa = "黑龙江" Then
            ' Clearing here discards the previous province's entries before any 黑龙江 entry is
            ' added. The same order is needed as in the branches above.
            ComboBoxCou.Items.Clear()
            ' 哈尔滨 is the largest group in this branch, with twelve entries at indices 0 to 11.
            ' 齐齐哈尔市区 therefore sits at index 12.
            ComboBoxCou.Items.Add("哈尔滨市区")
            ComboBoxCou.Items.Add("哈尔滨呼兰区")
            ComboBoxCou.Items.Add("哈尔滨依兰县")
            ComboBoxCou.Items.Add("哈尔滨方正县")
            ComboBoxCou.Items.Add("哈尔滨宾县")
            ComboBoxCou.Items.Add("哈尔滨巴彦县")
            ComboBoxCou.Items.Add("哈尔滨木兰县")
            ComboBoxCou.Items.Add("哈尔滨通河县")
            ComboBoxCou.Items.Add("哈尔滨延寿县")
            ComboBoxCou.Items.Add("哈尔滨双城市")
            ComboBoxCou.Items.Add("哈尔滨尚志市")
            ComboBoxCou.Items.Add("哈尔滨五常市")

            ' From here on, blank lines separate prefectures. Each group still starts with its
            ' seat, and the blank lines have no effect on the list.
            ComboBoxCou.Items.Add("齐齐哈尔市区")
            ComboBoxCou.Items.Add("齐齐哈尔龙江县")
            ComboBoxCou.Items.Add("齐齐哈尔依安县")
            ComboBoxCou.Items.Add("齐齐哈尔泰来县")
            ComboBoxCou.Items.Add("齐齐哈尔甘南县")
            ComboBoxCou.Items.Add("齐齐哈尔富裕县")
            ComboBoxCou.Items.Add("齐齐哈尔克山县")
            ComboBoxCou.Items.Add("齐齐哈尔克东县")
            ComboBoxCou.Items.Add("齐齐哈尔拜泉县")
            ComboBoxCou.Items.Add("齐齐哈尔讷河市")

            ' 鸡西市区 is index 22, after twelve 哈尔滨 entries and ten 齐齐哈尔 entries.
            ComboBoxCou.Items.Add("鸡西市区")
            ComboBoxCou.Items.Add("鸡西鸡东县")
            ComboBoxCou.Items.Add("鸡西虎林市")
            ComboBoxCou.Items.Add("鸡西密山市")

            ComboBoxCou.Items.Add("鹤岗市区")
            ComboBoxCou.Items.Add("鹤岗萝北县")
            ComboBoxCou.Items.Add("鹤岗绥滨县")

            ComboBoxCou.Items.Add("双鸭山市区")
            ComboBoxCou.Items.Add("双鸭山集贤县")
            ComboBoxCou.Items.Add("双鸭山友谊县")
            ComboBoxCou.Items.Add("双鸭山宝清县")
            ComboBoxCou.Items.Add("双鸭山饶河县")

            ' 大庆市区 is index 34. It follows 鸡西, 鹤岗 and 双鸭山, with 4, 3 and 5 entries, after the
            ' first 22.
            ComboBoxCou.Items.Add("大庆市区")
            ComboBoxCou.Items.Add("大庆肇州县")
            ComboBoxCou.Items.Add("大庆肇源县")
            ComboBoxCou.Items.Add("大庆林甸县")
            ComboBoxCou.Items.Add("大庆杜尔伯特县")

            ComboBoxCou.Items.Add("伊春市区")
            ComboBoxCou.Items.Add("伊春嘉荫县")
            ComboBoxCou.Items.Add("伊春铁力市")

            ComboBoxCou.Items.Add("佳木斯市区")
            ComboBoxCou.Items.Add("佳木斯桦南县")
            ComboBoxCou.Items.Add("佳木斯桦川县")
            ComboBoxCou.Items.Add("佳木斯汤原县")
            ComboBoxCou.Items.Add("佳木斯抚远县")
            ComboBoxCou.Items.Add("佳木斯同江市")
            ComboBoxCou.Items.Add("佳木斯富锦市")

            ' 七台河 is a two-entry group, the seat followed by a single county.
            ComboBoxCou.Items.Add("七台河市区")
            ComboBoxCou.Items.Add("七台河勃利县")

            ComboBoxCou.Items.Add("牡丹江市区")
            ComboBoxCou.Items.Add("牡丹江东宁县")
            ComboBoxCou.Items.Add("牡丹江林口县")
            ComboBoxCou.Items.Add("牡丹江绥芬河市")
            ComboBoxCou.Items.Add("牡丹江海林市")
            ComboBoxCou.Items.Add("牡丹江宁安市")
            ComboBoxCou.Items.Add("牡丹江穆棱市")

            ' 黑河市区 is index 58. The 佳木斯 group of seven and 七台河 and 牡丹江 with two and seven entries
            ' bring the running total to 58.
            ComboBoxCou.Items.Add("黑河市区")
            ComboBoxCou.Items.Add("黑河逊克县")
            ComboBoxCou.Items.Add("黑河孙吴县")
            ComboBoxCou.Items.Add("黑河北安市")
            ComboBoxCou.Items.Add("黑河五大连池市")

            ComboBoxCou.Items.Add("绥化市区")
            ComboBoxCou.Items.Add("绥化望奎县")
            ComboBoxCou.Items.Add("绥化兰西县")
            ComboBoxCou.Items.Add("绥化青冈县")
            ComboBoxCou.Items.Add("绥化庆安县")
            ComboBoxCou.Items.Add("绥化明水县")
            ComboBoxCou.Items.Add("绥化绥棱县")
            ComboBoxCou.Items.Add("绥化安达市")
            ComboBoxCou.Items.Add("绥化肇东市")
            ComboBoxCou.Items.Add("绥化海伦市")

            ' The 大兴安岭地区 entries have no 市区 entry either. The first entry of the group is
            ' 加格达奇区.
            ComboBoxCou.Items.Add("大兴安岭地区加格达奇区")
            ' With these four 大兴安岭地区 entries the branch totals 77 entries in fourteen groups. Its
            ' last entry, 大兴安岭地区漠河县, is index 76.
            ComboBoxCou.Items.Add("大兴安岭地区呼玛县")
            ComboBoxCou.Items.Add("大兴安岭地区塔河县")
            ComboBoxCou.Items.Add("大兴安岭地区漠河县")
            ' Must equal the first string of this branch exactly.
            ComboBoxCou.Text = "哈尔滨市区"
        ElseIf aa = "内蒙古" Then
            ' Clear again precedes every Add, so a switch from any other matched province leaves
            ' no stale entries behind.
            ComboBoxCou.Items.Clear()
            ' 呼和浩特 supplies six entries at indices 0 to 5. Many entries in this branch end in 旗
            ' rather than 县 or 市; the code treats every suffix alike because each entry is just a
            ' string.
            ComboBoxCou.Items.Add("呼和浩特市区")
            ComboBoxCou.Items.Add("呼和浩特土默特左旗")
            ComboBoxCou.Items.Add("呼和浩特托克托县")
            ComboBoxCou.Items.Add("呼和浩特和林格尔县")
            ComboBoxCou.Items.Add("呼和浩特清水河县")
            ComboBoxCou.Items.Add("呼和浩特武川县")

            ' 包头 holds four entries at indices 6 to 9. The single 乌海 entry is therefore index 10.
            ComboBoxCou.Items.Add("包头市区")
            ComboBoxCou.Items.Add("包头土默特右旗")
            ComboBoxCou.Items.Add("包头固阳县")
            ComboBoxCou.Items.Add("包头达尔罕茂明安联合旗")

            ' 乌海 contributes a single entry and no counties.
            ComboBoxCou.Items.Add("乌海市区")

            ' 赤峰 adds ten entries at indices 11 to 20, so 通辽市区 follows at index 21.
            ComboBoxCou.Items.Add("赤峰市区")
            ComboBoxCou.Items.Add("赤峰阿鲁科尔沁旗")
            ComboBoxCou.Items.Add("赤峰巴林左旗")
            ComboBoxCou.Items.Add("赤峰巴林右旗")
            ComboBoxCou.Items.Add("赤峰林西县")
            ComboBoxCou.Items.Add("赤峰克什克腾旗")
            ComboBoxCou.Items.Add("赤峰翁牛特旗")
            ComboBoxCou.Items.Add("赤峰喀喇沁旗")
            ComboBoxCou.Items.Add("赤峰宁城县")
            ComboBoxCou.Items.Add("赤峰敖汉旗")

            ComboBoxCou.Items.Add("通辽市区")
            ComboBoxCou.Items.Add("通辽科尔沁左翼中旗")
            ComboBoxCou.Items.Add("通辽科尔沁左翼后旗")
            ComboBoxCou.Items.Add("通辽开鲁县")
            ComboBoxCou.Items.Add("通辽库伦旗")
            ComboBoxCou.Items.Add("通辽奈曼旗")
            ComboBoxCou.Items.Add("通辽扎鲁特旗")
            ComboBoxCou.Items.Add("通辽霍林郭勒市")

            ComboBoxCou.Items.Add("鄂尔多斯市区")
            ComboBoxCou.Items.Add("鄂尔多斯达拉特旗")
            ComboBoxCou.Items.Add("鄂尔多斯准格尔旗")
            ComboBoxCou.Items.Add("鄂尔多斯鄂托克前旗")
            ComboBoxCou.Items.Add("鄂尔多斯鄂托克旗")
            ComboBoxCou.Items.Add("鄂尔多斯杭锦旗")
            ComboBoxCou.Items.Add("鄂尔多斯乌审旗")
            ComboBoxCou.Items.Add("鄂尔多斯伊金霍洛旗")

            ' 呼伦贝尔 adds twelve entries. It ties with 锡林郭勒盟 as the largest group in this branch.
            ComboBoxCou.Items.Add("呼伦贝尔市区")
            ComboBoxCou.Items.Add("呼伦贝尔阿荣旗")
            ComboBoxCou.Items.Add("呼伦贝尔鄂伦春自治旗")
            ComboBoxCou.Items.Add("呼伦贝尔鄂温克族自治旗")
            ComboBoxCou.Items.Add("呼伦贝尔陈巴尔虎旗")
            ComboBoxCou.Items.Add("呼伦贝尔新巴尔虎左旗")
            ComboBoxCou.Items.Add("呼伦贝尔新巴尔虎右旗")
            ComboBoxCou.Items.Add("呼伦贝尔满洲里市")
            ComboBoxCou.Items.Add("呼伦贝尔牙克石市")
            ComboBoxCou.Items.Add("呼伦贝尔扎兰屯市")
            ComboBoxCou.Items.Add("呼伦贝尔额尔古纳市")
            ComboBoxCou.Items.Add("呼伦贝尔根河市")

            ComboBoxCou.Items.Add("巴彦淖尔市区")
            ComboBoxCou.Items.Add("巴彦淖尔五原县")
            ComboBoxCou.Items.Add("巴彦淖尔磴口县")
            ComboBoxCou.Items.Add("巴彦淖尔乌拉特前旗")
            ComboBoxCou.Items.Add("巴彦淖尔乌拉特中旗")
            ComboBoxCou.Items.Add("巴彦淖尔乌拉特后旗")
            ComboBoxCou.Items.Add("巴彦淖尔杭锦后旗")

            ' 乌兰察布市区 is index 56, with 56 entries from the seven groups before it. Its eleven
            ' entries run to index 66.
            ComboBoxCou.Items.Add("乌兰察布市区")
            ComboBoxCou.Items.Add("乌兰察布卓资县")
            ComboBoxCou.Items.Add("乌兰察布化德县")
            ComboBoxCou.Items.Add("乌兰察布商都县")
            ComboBoxCou.Items.Add("乌兰察布兴和县")
            ComboBoxCou.Items.Add("乌兰察布凉城县")
            ComboBoxCou.Items.Add("乌兰察布察哈尔右翼前旗")
            ComboBoxCou.Items.Add("乌兰察布察哈尔右翼中旗")
            ComboBoxCou.Items.Add("乌兰察布察哈尔右翼后旗")
            ComboBoxCou.Items.Add("乌兰察布四子王旗")
            ComboBoxCou.Items.Add("乌兰察布丰镇市")

            ' 兴安盟, 锡林郭勒盟 and 阿拉善盟 have no 市区 entry. Each of these groups starts with a
            ' county-level city or banner.
            ComboBoxCou.Items.Add("兴安盟乌兰浩特市")
            ' 兴安盟乌兰浩特市 sits just above this line at index 67, and the six 兴安盟 entries run to index
            ' 72. 锡林郭勒盟 then fills 73 to 84.
            ComboBoxCou.Items.Add("兴安盟阿尔山市")
            ComboBoxCou.Items.Add("兴安盟科尔沁右翼前旗")
            ComboBoxCou.Items.Add("兴安盟科尔沁右翼中旗")
            ComboBoxCou.Items.Add("兴安盟扎赉特旗")
            ComboBoxCou.Items.Add("兴安盟突泉县")

            ComboBoxCou.Items.Add("锡林郭勒盟二连浩特市")
            ComboBoxCou.Items.Add("锡林郭勒盟锡林浩特市")
            ComboBoxCou.Items.Add("锡林郭勒盟阿巴嘎旗")
            ComboBoxCou.Items.Add("锡林郭勒盟苏尼特左旗")
            ComboBoxCou.Items.Add("锡林郭勒盟苏尼特右旗")
            ComboBoxCou.Items.Add("锡林郭勒盟东乌珠穆沁旗")
            ComboBoxCou.Items.Add("锡林郭勒盟西乌珠穆沁旗")
            ComboBoxCou.Items.Add("锡林郭勒盟太仆寺旗")
            ComboBoxCou.Items.Add("锡林郭勒盟镶黄旗")
            ComboBoxCou.Items.Add("锡林郭勒盟正镶白旗")
            ComboBoxCou.Items.Add("锡林郭勒盟正蓝旗")
            ComboBoxCou.Items.Add("锡林郭勒盟多伦县")

            ' 阿拉善盟 adds the last three entries, indices 85 to 87. The branch holds 88 entries in
            ' twelve groups.
            ComboBoxCou.Items.Add("阿拉善盟阿拉善左旗")
            ComboBoxCou.Items.Add("阿拉善盟阿拉善右旗")
            ComboBoxCou.Items.Add("阿拉善盟额济纳旗")
            ' Must equal the first string of this branch exactly.
            ComboBoxCou.Text = "呼和浩特市区"
        ElseIf aa = "江苏" Then
            ' The blank line after Clear has no effect. The Adds below still run after the list is
            ' emptied.
            ComboBoxCou.Items.Clear()

            ' 江苏 adds 67 entries in thirteen groups, and every group starts with a 市区 seat. Each
            ' seat's index equals the count of entries before it: 无锡市区 is 5, for example, and 徐州市区
            ' is 8.
            ComboBoxCou.Items.Add("南京市区")
            ComboBoxCou.Items.Add("南京江宁区")
            ComboBoxCou.Items.Add("南京六合区")
            ComboBoxCou.Items.Add("南京溧水县")
            ComboBoxCou.Items.Add("南京高淳县")

            ComboBoxCou.Items.Add("无锡市区")
            ComboBoxCou.Items.Add("无锡江阴市")
            ComboBoxCou.Items.Add("无锡宜兴市")

            ComboBoxCou.Items.Add("徐州市区")
            ' 徐州丰县 and 徐州沛县 have one-character county names. The prefix is still the full
            ' prefecture name, so the strings stay distinct.
            ComboBoxCou.Items.Add("徐州丰县")
            ComboBoxCou.Items.Add("徐州沛县")
            ComboBoxCou.Items.Add("徐州铜山县")
            ComboBoxCou.Items.Add("徐州睢宁县")
            ComboBoxCou.Items.Add("徐州新沂市")
            ComboBoxCou.Items.Add("徐州邳州市")

            ComboBoxCou.Items.Add("常州市区")
            ComboBoxCou.Items.Add("常州溧阳市")
            ComboBoxCou.Items.Add("常州金坛市")

            ' 苏州市区 is index 18, since 5, 3, 7 and 3 entries precede it.
            ComboBoxCou.Items.Add("苏州市区")
            ComboBoxCou.Items.Add("苏州常熟市")
            ComboBoxCou.Items.Add("苏州张家港市")
            ComboBoxCou.Items.Add("苏州昆山市")
            ComboBoxCou.Items.Add("苏州吴江市")
            ComboBoxCou.Items.Add("苏州太仓市")

            ComboBoxCou.Items.Add("南通市区")
            ComboBoxCou.Items.Add("南通海安县")
            ComboBoxCou.Items.Add("南通如东县")
            ComboBoxCou.Items.Add("南通启东市")
            ComboBoxCou.Items.Add("南通如皋市")
            ComboBoxCou.Items.Add("南通通州市")
            ComboBoxCou.Items.Add("南通海门市")

            ComboBoxCou.Items.Add("连云港市区")
            ComboBoxCou.Items.Add("连云港赣榆县")
            ComboBoxCou.Items.Add("连云港东海县")
            ComboBoxCou.Items.Add("连云港灌云县")
            ComboBoxCou.Items.Add("连云港灌南县")

            ComboBoxCou.Items.Add("淮安市区")
            ComboBoxCou.Items.Add("淮安涟水县")
            ComboBoxCou.Items.Add("淮安洪泽县")
            ComboBoxCou.Items.Add("淮安盱眙县")
            ComboBoxCou.Items.Add("淮安金湖县")

            ' 盐城 is the largest group here, with eight entries. 盐城市区 is index 41.
            ComboBoxCou.Items.Add("盐城市区")
            ComboBoxCou.Items.Add("盐城响水县")
            ComboBoxCou.Items.Add("盐城滨海县")
            ComboBoxCou.Items.Add("盐城阜宁县")
            ComboBoxCou.Items.Add("盐城射阳县")
            ComboBoxCou.Items.Add("盐城建湖县")
            ComboBoxCou.Items.Add("盐城东台市")
            ComboBoxCou.Items.Add("盐城大丰市")

            ComboBoxCou.Items.Add("扬州市区")
            ComboBoxCou.Items.Add("扬州宝应县")
            ComboBoxCou.Items.Add("扬州仪征市")
            ComboBoxCou.Items.Add("扬州高邮市")
            ComboBoxCou.Items.Add("扬州江都市")

            ComboBoxCou.Items.Add("镇江市区")
            ComboBoxCou.Items.Add("镇江丹阳市")
            ComboBoxCou.Items.Add("镇江扬中市")
            ComboBoxCou.Items.Add("镇江句容市")

            ComboBoxCou.Items.Add("泰州市区")
            ComboBoxCou.Items.Add("泰州兴化市")
            ComboBoxCou.Items.Add("泰州靖江市")
            ComboBoxCou.Items.Add("泰州泰兴市")
            ComboBoxCou.Items.Add("泰州姜堰市")

            ' 宿迁 is the last group, at indices 63 to 66.
            ComboBoxCou.Items.Add("宿迁市区")
            ComboBoxCou.Items.Add("宿迁沭阳县")
            ComboBoxCou.Items.Add("宿迁泗阳县")
            ComboBoxCou.Items.Add("宿迁泗洪县")
            ' Must equal the first string of this branch exactly.
            ComboBoxCou.Text = "南京市区"
        ElseIf aa = "山东" Then
            ' The same Clear-then-Add order applies to this branch.
            ComboBoxCou.Items.Clear()
            ' 山东 is the largest branch, with 109 entries in seventeen groups. Apart from 枣庄, every
            ' group starts with a 市区 seat.
            ComboBoxCou.Items.Add("济南市区")
            ComboBoxCou.Items.Add("济南平阴县")
            ComboBoxCou.Items.Add("济南济阳县")
            ComboBoxCou.Items.Add("济南商河县")
            ComboBoxCou.Items.Add("济南章丘市")

            ComboBoxCou.Items.Add("青岛市区")
            ComboBoxCou.Items.Add("青岛崂山区")
            ComboBoxCou.Items.Add("青岛胶州市")
            ComboBoxCou.Items.Add("青岛即墨市")
            ComboBoxCou.Items.Add("青岛平度市")
            ComboBoxCou.Items.Add("青岛胶南市")
            ComboBoxCou.Items.Add("青岛莱西市")

            ComboBoxCou.Items.Add("淄博市区")
            ComboBoxCou.Items.Add("淄博桓台县")
            ComboBoxCou.Items.Add("淄博高青县")
            ComboBoxCou.Items.Add("淄博沂源县")

            ' The 枣庄 group starts with 枣庄枣庄市 rather than 市区.
            ComboBoxCou.Items.Add("枣庄枣庄市")
            ' 枣庄 contributes two entries at indices 16 and 17, so 东营市区 is index 18.
            ComboBoxCou.Items.Add("枣庄滕州市")

            ComboBoxCou.Items.Add("东营市区")
            ComboBoxCou.Items.Add("东营垦利县")
            ComboBoxCou.Items.Add("东营利津县")
            ComboBoxCou.Items.Add("东营广饶县")

            ComboBoxCou.Items.Add("烟台市区")
            ComboBoxCou.Items.Add("烟台长岛县")
            ComboBoxCou.Items.Add("烟台龙口市")
            ComboBoxCou.Items.Add("烟台莱阳市")
            ComboBoxCou.Items.Add("烟台莱州市")
            ComboBoxCou.Items.Add("烟台蓬莱市")
            ComboBoxCou.Items.Add("烟台招远市")
            ComboBoxCou.Items.Add("烟台栖霞市")
            ComboBoxCou.Items.Add("烟台海阳市")

            ComboBoxCou.Items.Add("潍坊市区")
            ComboBoxCou.Items.Add("潍坊临朐县")
            ComboBoxCou.Items.Add("潍坊昌乐县")
            ComboBoxCou.Items.Add("潍坊青州市")
            ComboBoxCou.Items.Add("潍坊诸城市")
            ComboBoxCou.Items.Add("潍坊寿光市")
            ComboBoxCou.Items.Add("潍坊安丘市")
            ComboBoxCou.Items.Add("潍坊高密市")
            ComboBoxCou.Items.Add("潍坊昌邑市")

            ' 济宁 and 德州 each contribute eleven entries, the most of any group in this branch. 济宁市区
            ' is index 40.
            ComboBoxCou.Items.Add("济宁市区")
            ComboBoxCou.Items.Add("济宁微山县")
            ComboBoxCou.Items.Add("济宁鱼台县")
            ComboBoxCou.Items.Add("济宁金乡县")
            ComboBoxCou.Items.Add("济宁嘉祥县")
            ComboBoxCou.Items.Add("济宁汶上县")
            ComboBoxCou.Items.Add("济宁泗水县")
            ComboBoxCou.Items.Add("济宁梁山县")
            ComboBoxCou.Items.Add("济宁曲阜市")
            ComboBoxCou.Items.Add("济宁兖州市")
            ComboBoxCou.Items.Add("济宁邹城市")

            ComboBoxCou.Items.Add("泰安市区")
            ComboBoxCou.Items.Add("泰安宁阳县")
            ComboBoxCou.Items.Add("泰安东平县")
            ComboBoxCou.Items.Add("泰安新泰市")
            ComboBoxCou.Items.Add("泰安肥城市")

            ComboBoxCou.Items.Add("威海市区")
            ComboBoxCou.Items.Add("威海文登市")
            ComboBoxCou.Items.Add("威海荣成市")
            ComboBoxCou.Items.Add("威海乳山市")

            ComboBoxCou.Items.Add("日照市区")
            ComboBoxCou.Items.Add("日照五莲县")
            ComboBoxCou.Items.Add("日照莒县")

            ' 莱芜 contributes a single entry and no counties.
            ComboBoxCou.Items.Add("莱芜市区")

            ' 63 entries precede 莱芜市区, which makes it index 63, so 临沂市区 is index 64.
            ComboBoxCou.Items.Add("临沂市区")
            ComboBoxCou.Items.Add("临沂沂南县")
            ComboBoxCou.Items.Add("临沂郯城县")
            ComboBoxCou.Items.Add("临沂沂水县")
            ComboBoxCou.Items.Add("临沂苍山县")
            ComboBoxCou.Items.Add("临沂费县")
            ComboBoxCou.Items.Add("临沂平邑县")
            ComboBoxCou.Items.Add("临沂莒南县")
            ComboBoxCou.Items.Add("临沂蒙阴县")
            ComboBoxCou.Items.Add("临沂临沭县")

            ' 德州市区 is index 74, after ten 临沂 entries. 聊城, 滨州 and 菏泽 follow at 85, 93 and 100.
            ComboBoxCou.Items.Add("德州市区")
            ComboBoxCou.Items.Add("德州陵县")
            ComboBoxCou.Items.Add("德州宁津县")
            ComboBoxCou.Items.Add("德州庆云县")
            ComboBoxCou.Items.Add("德州临邑县")
            ComboBoxCou.Items.Add("德州齐河县")
            ComboBoxCou.Items.Add("德州平原县")
            ComboBoxCou.Items.Add("德州夏津县")
            ComboBoxCou.Items.Add("德州武城县")
            ComboBoxCou.Items.Add("德州乐陵市")
            ComboBoxCou.Items.Add("德州禹城市")

            ComboBoxCou.Items.Add("聊城市区")
            ComboBoxCou.Items.Add("聊城阳谷县")
            ComboBoxCou.Items.Add("聊城莘县")
            ComboBoxCou.Items.Add("聊城茌平县")
            ComboBoxCou.Items.Add("聊城东阿县")
            ComboBoxCou.Items.Add("聊城冠县")
            ComboBoxCou.Items.Add("聊城高唐县")
            ComboBoxCou.Items.Add("聊城临清市")

            ComboBoxCou.Items.Add("滨州市区")
            ComboBoxCou.Items.Add("滨州惠民县")
            ComboBoxCou.Items.Add("滨州阳信县")
            ComboBoxCou.Items.Add("滨州无棣县")
            ComboBoxCou.Items.Add("滨州沾化县")
            ComboBoxCou.Items.Add("滨州博兴县")
            ComboBoxCou.Items.Add("滨州邹平县")

            ComboBoxCou.Items.Add("菏泽市区")
            ComboBoxCou.Items.Add("菏泽曹县")
            ComboBoxCou.Items.Add("菏泽单县")
            ComboBoxCou.Items.Add("菏泽成武县")
            ComboBoxCou.Items.Add("菏泽巨野县")
            ComboBoxCou.Items.Add("菏泽郓城县")
            ComboBoxCou.Items.Add("菏泽鄄城县")
            ComboBoxCou.Items.Add("菏泽定陶县")
            ' 菏泽东明县 is index 108, the last of the 109 entries.
            ComboBoxCou.Items.Add("菏泽东明县")
            ' Must equal the first string of this branch exactly.
            ComboBoxCou.Text = "济南市区"


        ElseIf aa = "安徽" Then
            ' 安徽 is the seventh literal tested. When it matches, this branch replaces the list
            ' just as the other branches do.
            ComboBoxCou.Items.Clear()

            ' 安徽 adds 77 entries in seventeen groups, and every group starts with a 市区 seat. 合肥
            ' fills indices 0 to 3.
            ComboBoxCou.Items.Add("合肥市区")
            ComboBoxCou.Items.Add("合肥长丰县")
            ComboBoxCou.Items.Add("合肥肥东县")
            ComboBoxCou.Items.Add("合肥肥西县")

            ComboBoxCou.Items.Add("芜湖市区")
            ComboBoxCou.Items.Add("芜湖芜湖县")
            ComboBoxCou.Items.Add("芜湖繁昌县")
            ComboBoxCou.Items.Add("芜湖南陵县")

            ComboBoxCou.Items.Add("蚌埠市区")
            ComboBoxCou.Items.Add("蚌埠怀远县")
            ComboBoxCou.Items.Add("蚌埠五河县")
            ComboBoxCou.Items.Add("蚌埠固镇县")

            ' 淮南, 马鞍山, 淮北 and 铜陵 each add only the seat and one county: two entries apiece.
            ComboBoxCou.Items.Add("淮南市区")
            ComboBoxCou.Items.Add("淮南凤台县")

            ComboBoxCou.Items.Add("马鞍山市区")
            ComboBoxCou.Items.Add("马鞍山当涂县")

            ComboBoxCou.Items.Add("淮北市区")
            ComboBoxCou.Items.Add("淮北濉溪县")

            ComboBoxCou.Items.Add("铜陵市区")
            ComboBoxCou.Items.Add("铜陵铜陵县")

            ' 安庆市区 is index 20, with 4 + 4 + 4 + 2 + 2 + 2 + 2 entries before it. 安庆 adds nine
            ' entries, the largest group in this branch.
            ComboBoxCou.Items.Add("安庆市区")
            ComboBoxCou.Items.Add("安庆怀宁县")
            ComboBoxCou.Items.Add("安庆枞阳县")
            ComboBoxCou.Items.Add("安庆潜山县")
            ComboBoxCou.Items.Add("安庆太湖县")
            ComboBoxCou.Items.Add("安庆宿松县")
            ComboBoxCou.Items.Add("安庆望江县")
            ComboBoxCou.Items.Add("安庆岳西县")
            ComboBoxCou.Items.Add("安庆桐城市")

            ComboBoxCou.Items.Add("黄山市区")
            ' 黄山歙县 and 黄山黟县 use one-character county names. Entries are matched as whole strings,
            ' so no separator is needed.
            ComboBoxCou.Items.Add("黄山歙县")
            ComboBoxCou.Items.Add("黄山休宁县")
            ComboBoxCou.Items.Add("黄山黟县")
            ComboBoxCou.Items.Add("黄山祁门县")

            ComboBoxCou.Items.Add("滁州市区")
            ComboBoxCou.Items.Add("滁州来安县")
            ComboBoxCou.Items.Add("滁州全椒县")
            ComboBoxCou.Items.Add("滁州定远县")
            ComboBoxCou.Items.Add("滁州凤阳县")
            ComboBoxCou.Items.Add("滁州天长市")
            ComboBoxCou.Items.Add("滁州明光市")

            ComboBoxCou.Items.Add("阜阳市区")
            ComboBoxCou.Items.Add("阜阳临泉县")
            ComboBoxCou.Items.Add("阜阳太和县")
            ComboBoxCou.Items.Add("阜阳阜南县")
            ComboBoxCou.Items.Add("阜阳颍上县")

            ComboBoxCou.Items.Add("宿州市区")
            ComboBoxCou.Items.Add("宿州砀山县")
            ComboBoxCou.Items.Add("宿州萧县")
            ComboBoxCou.Items.Add("宿州灵璧县")
            ComboBoxCou.Items.Add("宿州泗县")

            ' 巢湖市区 is index 51, after 黄山, 滁州, 阜阳 and 宿州 bring the running count from 29 to 51.
            ComboBoxCou.Items.Add("巢湖市区")
            ComboBoxCou.Items.Add("巢湖庐江县")
            ComboBoxCou.Items.Add("巢湖无为县")
            ComboBoxCou.Items.Add("巢湖含山县")
            ComboBoxCou.Items.Add("巢湖和县")

            ComboBoxCou.Items.Add("六安市区")
            ComboBoxCou.Items.Add("六安寿县")
            ComboBoxCou.Items.Add("六安霍邱县")
            ComboBoxCou.Items.Add("六安舒城县")
            ComboBoxCou.Items.Add("六安金寨县")
            ComboBoxCou.Items.Add("六安霍山县")

            ComboBoxCou.Items.Add("亳州市区")
            ComboBoxCou.Items.Add("亳州涡阳县")
            ComboBoxCou.Items.Add("亳州蒙城县")
            ComboBoxCou.Items.Add("亳州利辛县")

            ComboBoxCou.Items.Add("池州市区")
            ComboBoxCou.Items.Add("池州东至县")
            ComboBoxCou.Items.Add("池州石台县")
            ComboBoxCou.Items.Add("池州青阳县")

            ComboBoxCou.Items.Add("宣城市区")
            ComboBoxCou.Items.Add("宣城郎溪县")
            ComboBoxCou.Items.Add("宣城广德县")
            ComboBoxCou.Items.Add("宣城泾县")
            ComboBoxCou.Items.Add("宣城绩溪县")
            ComboBoxCou.Items.Add("宣城旌德县")
            ' 宣城宁国市 is index 76, the last of the 77 entries in this branch.
            ComboBoxCou.Items.Add("宣城宁国市")

            ' Must equal the first string of this branch exactly. A further province needs its
            ' own ElseIf with the same three steps in the same order: Clear, then the Adds,
            ' then Text set to one of the added strings.
            ComboBoxCou.Text = "合肥市区"
        End If
    End Sub

End Class
