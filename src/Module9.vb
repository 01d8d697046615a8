' Produces two text reports from a birth chart kept in the shared BaZi array and from the shared
' CurYear value, and leaves them in the public strings gstrQiongTBJ and gstrTKDCH for other code
' to read. getQiongtbj appends one reference passage, chosen by the stem in BaZi(5) and the month
' number that IntDiZhishu returns for BaZi(4). getTKDCH walks day offsets from 1 January of
' CurYear and turns each one into a stem-branch pair through getRiganzhi. It then lists the dates
' whose pair equals one of three targets. BaZi and CurYear must be set before either report is
' built, and Option Compare Text makes every string = in the module a text comparison.
Option Compare Text
Module Module9
    ''' <summary>
    ''' Result of getQiongtbj: a header line followed by at most one passage, with no line break
    ''' after the passage.
    ''' </summary>
    Public gstrQiongTBJ As String
    ''' <summary>
    ''' Each condition pairs a stem with a month number, and no pair appears twice, so at most one
    ''' of the 120 lines appends. If BaZi(5) is none of the ten stems tested, or the month number is
    ''' outside 1 to 12, the string holds only the header.
    ''' </summary>
    Sub getQiongtbj()

        ' This assigns rather than appends, which resets the report, so calling the routine again
        ' does not stack passages from an earlier chart.
        gstrQiongTBJ = "《穷通宝鉴》调侯用神参考：" & vbCrLf

        ' VB's And does not short-circuit, so IntDiZhishu(BaZi(4)) is evaluated on every one of
        ' these lines, even when the stem test fails. The passages pair number 3 with 寅 and run in
        ' branch order up to 12 for 亥, then 1 for 子 and 2 for 丑, so each stem's block starts at 3
        ' and wraps.
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "甲木生于寅月(丙癸)：调和气候为要，丙火为主，癸水为佐。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "甲木生于卯月(庚丙戊)：羊刃架杀，专用庚金，以戊己滋杀为佐。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "甲木生于辰月(庚壬丁)：无庚用丙丁泄秀，不取制杀。用庚金必须丁火制之，为伤官制杀。无庚用壬。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "甲木生于巳月(癸庚丁)：调和气候，癸水为主。原局气润，庚丁为用。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "甲木生于午月(癸庚丁)：木性虚焦，癸为主要，无癸用丁，亦宜运行北地。木盛先庚，庚盛先丁。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "甲木生于未月(癸庚丁)：上半月同五月用庚，下半月用庚丁。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "甲木生于申月(庚丁壬)：伤官制杀，无丁用壬，富而不贵。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "甲木生于酉月(庚丙丁)：用丁制杀，用丙调侯，丁丙并用为佐。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "甲木生于戌月(庚壬甲)：土旺者用甲木，木旺者用庚金，丁壬癸为佐。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "甲木生于亥月(庚戊丁)：用庚金，取丁火制之，丙火调侯。水旺用戊。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "甲木生于子月(丁丙庚)：木性生寒，丁先庚后，丙火为佐，必须支见巳寅，方为贵格。"
        If BaZi(5) = "甲" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "甲木生于丑月(丁丙庚)：丁火必不可少，通根巳寅，甲木为助，用庚劈甲引丁。"

        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "乙木生于寅月(丙癸)：取丙火解寒，取癸水滋润，不宜困丙。火多用癸。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "乙木生于卯月(丙癸)：以癸滋木，以丙泄秀，不宜见丁。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "乙木生于辰月(癸戊丙)：若支成水局，取戊为佐。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "乙木生于巳月(癸)：月令丙火得禄，专用癸水，调侯为急。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "乙木生于午月(癸丙)：上半月专用癸水，下半月癸丙并用。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "乙木生于未月(癸丙)：润土滋木，喜用癸水，柱多金水，先用丙火。夏月壬癸，切忌戊己杂乱。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "乙木生于申月(丙癸己)：月垣庚金司令，取丙火制之，或癸水化之。不论用丙用癸，皆己土为佐。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "乙木生于酉月(癸丙丁)：上半月癸先丙后，下半月丙先癸后，无癸用壬。支成金局，又宜用丁。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "乙木生于戌月(癸辛)：以金发水之源，见甲，名藤罗系甲。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "乙木生于亥月(丙戊)：乙木向阳，专取丙火。水多以戊为佐。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "乙木生于子月(丙)：寒木向阳，专取丙火，忌见癸水。"
        If BaZi(5) = "乙" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "乙木生于丑月(丙)：寒谷回春，专用丙火。"

        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "丙火生于寅月(壬庚)：壬水为用，庚金发水之源为佐。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "丙火生于卯月(壬己)：专用壬水，水多用戊制之，身弱用印化之，无壬用己。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "丙火生于辰月(壬甲)：专用壬水，土重以甲为佐。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "丙火生于巳月(壬庚癸)：壬水为用，以庚为佐，忌戊制壬，无壬用癸。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "丙火生于午月(壬庚)：壬庚以通根申宫为妙。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "丙火生于未月(壬庚)：壬水为用，以庚为佐。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "丙火生于申月(壬戊)：壬水通根申宫，壬多必取戊制。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "丙火生于酉月(壬癸)：四柱多丙，一壬高透为奇，无壬用癸。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "丙火生于戌月(甲壬)：忌土晦光，先取甲疏土，次用壬水。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "丙火生于亥月(甲戊壬庚)：月垣壬水秉令，水旺用甲木化之，身杀两旺，用戊制之，火旺用壬，水旺用甲。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "丙火生于子月(壬戊己)：气进二阳，丙火弱中复强，用壬水，水多用戊，无戊用己。"
        If BaZi(5) = "丙" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "丙火生于丑月(壬甲)：喜壬为用，土多不可少甲。"

        ' Some neighbouring months carry identical passage text, such as 申 and 酉 here and 亥, 子 and
        ' 丑 below. Each still needs its own line because matching is by exact month number, so
        ' editing one of them leaves the others unchanged.
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "丁火生于寅月(甲庚)：用庚金劈甲引丁。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "丁火生于卯月(庚甲)：以庚去乙，以甲引丁。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "丁火生于辰月(甲庚)：用甲木引丁、制土，次看庚金，木盛用庚，水盛用戊。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "丁火生于巳月(甲庚)：取甲引丁，甲多又取庚为先。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "丁火生于午月(壬癸庚)：火多以庚壬两透为贵，无壬用癸，为独杀当权。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "丁火生于未月(甲庚壬)：以甲木化壬引丁为用，用甲不能无庚，取庚为佐。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "丁火生于申月(甲庚丙戊)：取庚劈甲，无甲用乙，用丙暖金晒甲，无庚甲而用乙者，见丙为枯草引灯。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "丁火生于酉月(甲庚丙戊)：取庚劈甲，无甲用乙，用丙暖金晒甲，无庚甲而用乙者，见丙为枯草引灯。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "丁火生于戌月(甲庚戊)：一派戊土无甲，为伤官伤尽。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "丁火生于亥月(甲庚)：庚金劈甲引丁，甲木为尊，庚金为佐，戊癸权宜酌用。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "丁火生于子月(甲庚)：庚金劈甲引丁，甲木为尊，庚金为佐，戊癸权宜酌用。"
        If BaZi(5) = "丁" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "丁火生于丑月(甲庚)：庚金劈甲引丁，甲木为尊，庚金为佐，戊癸权宜酌用。"

        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "戊土生于寅月(丙甲癸)：无丙照暖，戊土不生，无甲疏劈，戊土不灵，无癸滋润，万物不长，先丙次甲次癸。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "戊土生于卯月(丙甲癸)：无丙照暖，戊土不生，无甲疏劈，戊土不灵，无癸滋润，万物不长，先丙次甲次癸。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "戊土生于辰月(甲癸丙)：戊土司令，先用甲疏，次丙次癸。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "戊土生于巳月(甲癸丙)：戊土建禄，先用甲疏劈，次取丙癸。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "戊土生于午月(壬甲丙)：调侯为急，先用壬水，次取甲木，丙火配用。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "戊土生于未月(癸丙甲 )：调侯为急，癸不可缺，丙火配用，土重不能无甲。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "戊土生于申月(丙癸甲)：寒气渐增，先用丙火，水多用甲泄之。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "戊土生于酉月(丙癸)：赖丙照暖，喜水滋润。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "戊土生于戌月(甲丙癸)：戊土当权，先用甲木，次取丙火，见金，先用癸水，后取丙火。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "戊土生于亥月(甲丙)：非甲不灵，非丙不暖。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "戊土生于子月(丙甲)：丙火为主，甲木为佐。"
        If BaZi(5) = "戊" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "戊土生于丑月(丙甲)：丙火为主，甲木为佐。"

        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "己土生于寅月(丙甲庚)：取丙解寒，忌见壬水，如水多，须以戊土为佐，土多用甲，甲多用庚。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "己土生于卯月(甲癸丙)：用甲忌与己土合化，次用癸水润之。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "己土生于辰月(癸丙甲)：先丙后癸，土暖而润，随用甲疏。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "己土生于巳月(癸丙)：调候不能无癸，土润不能无丙。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "己土生于午月(癸丙)：调候不能无癸，土润不能无丙。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "己土生于未月(癸丙 )：调候不能无癸，土润不能无丙。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "己土生于申月(丙癸)：丙火温土，癸水润土，七月庚金司权，丙能制金，癸以泄金。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "己土生于酉月(丙癸)：丙火温土，癸水润土，取辛辅癸。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "己土生于戌月(甲丙癸)：九月土盛，宜甲木疏之，次用丙癸。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "己土生于亥月(丙甲戊)：三冬己土，非丙暖不生，初冬壬旺，取戊土制之，土多，取甲木疏之。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "己土生于子月(丙甲戊)：三冬己土，非丙暖不生，壬水太旺，取戊土制之，土多，取甲木疏之。"
        If BaZi(5) = "己" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "己土生于丑月(丙甲戊)：三冬己土，非丙暖不生，壬水太旺，取戊土制之，土多，取甲木疏之。"

        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "庚金生于寅月(戊丙甲壬)：用丙暖庚，虑土厚埋金，须甲疏泄，火多用土，支成火局用壬。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "庚金生于卯月(丁丙甲庚)：庚金暗强，专用丁火，借甲引丁，用庚劈甲，无丁用丙。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "庚金生于辰月(甲丁壬癸)：顽金宜丁，旺土用甲，不用庚劈，支火宜癸，干火宜壬。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "庚金生于巳月(壬戊丙丁)：丙不熔金，惟喜壬制，次取戊土，丙火为佐，支成金局，变弱为强，须用丁火。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "庚金生于午月(壬癸)：专用壬水，癸次之，须支见庚辛为助，无壬癸，用戊己泄火之气。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "庚金生于未月(丁甲 )：若支会土局，甲先丁后。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "庚金生于申月(丁甲)：专用丁火，甲木引丁。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "庚金生于酉月(丁甲丙)：用丁甲炼金，兼用丙火调侯。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "庚金生于戌月(甲壬)：土厚先用甲疏，次用壬洗，忌见己土浊壬。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "庚金生于亥月(丁丙)：水冷金寒爱丙丁，甲木辅丁。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "庚金生于子月(丁丙甲)：仍取丁甲，次取丙火照暖，一派金水，不入火暖之乡，孤贫。丙丁须临寅巳午未戌支，方为有力。"
        If BaZi(5) = "庚" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "庚金生于丑月(丁丙甲)：仍取丁甲，次取丙火照暖，一派金水，不入火暖之乡，孤贫。丙丁须临寅巳午未戌支，方为有力。"

        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "辛金生于寅月(己壬庚)：辛金失令，取己土为生身之本，欲得辛金发用，全赖壬水之功，壬己并用，以庚为助。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "辛金生于卯月(己壬庚)：辛金失令，取己土为生身之本，欲得辛金发用，全赖壬水之功，壬己并用，以庚为助。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "辛金生于辰月(壬甲)：若见丙合辛，须有癸制丙，支见亥子申，为贵。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "辛金生于巳月(壬甲癸)：壬水洗淘，兼有调侯之用，更有甲木制戊，一清彻底。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "辛金生于午月(壬己癸)：己无壬不湿，辛无己不生，故壬己并用，无壬用癸。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "辛金生于未月(壬庚甲 )：先用壬水，取庚为佐，忌戊出，得甲制之，方吉。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "辛金生于申月(壬甲戊)：壬水为尊，甲戊酌用，不可用癸水。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "辛金生于酉月(壬甲)：壬水洗淘，如见戊己，须甲制土，支成金局无壬须用丁火。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "辛金生于戌月(壬甲)：九月辛金，火土为病，水木为药。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "辛金生于亥月(壬丙)：先壬后丙，名金白水清，余皆酌用。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "辛金生于子月(丙戊壬甲)：冬月辛金，不能缺丙火温暖，余皆酌用。"
        If BaZi(5) = "辛" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "辛金生于丑月(丙戊壬己)：冬月辛金，不能缺丙火温暖，丙先壬后，戊己次之，总之，丙火不可少也。"

        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "壬水生于寅月(庚丙戊)：无比劫者，不必用戊，专用庚金，以丙为佐。如比劫多，又宜制之，一戊出干，名一将当关，群邪自伏。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "壬水生于卯月(戊庚辛)：三春壬水绝地，取庚辛发水之源。水多用戊。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "壬水生于辰月(甲庚)：甲疏季土，次取庚金发水源，金多须丙制之为妙。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "壬水生于巳月(壬辛庚癸)：壬水弱极，取庚辛为源，壬癸比助。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "壬水生于午月(癸庚辛)：取庚为源，取癸为佐。无庚用辛。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "壬水生于未月(辛甲 )：以辛发水源，甲木疏土。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "壬水生于申月(戊丁)：取丁火佐戊制庚，戊土通根辰戌，丁火通根午戌，方可为用。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "壬水生于酉月(甲庚)：无甲，用辛金发水源，名独水犯庚辛，体全之仪。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "壬水生于戌月(甲丙)：以甲制戌中戊土，丙火为佐。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "壬水生于亥月(戊丙庚)：如甲出制戊，须以庚辛为救。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "壬水生于子月(戊丙)：水旺宜戊，调候宜丙，丙戊必须兼用。"
        If BaZi(5) = "壬" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "壬水生于丑月(丙丁甲)：上半月专用丙火，下半月用丙，甲木为佐。"

        ' This is the last stem block. To change a passage, edit the single line whose stem and
        ' month number both match, since no other line can fire for that chart.
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 3 Then gstrQiongTBJ += "癸水生于寅月(辛丙)：以辛发水源，无辛用庚，丙不可少。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 4 Then gstrQiongTBJ += "癸水生于卯月(庚辛)：乙木司令，专用庚金，辛金次之。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 5 Then gstrQiongTBJ += "癸水生于辰月(丙辛甲)：上半月专用丙火，下半月虽用丙，辛甲为佐。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 6 Then gstrQiongTBJ += "癸水生于巳月(辛)：无辛用庚。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 7 Then gstrQiongTBJ += "癸水生于午月(庚辛壬癸)：庚辛为生身之本，但丁火司权，金难敌火，宜兼用比劫，方得庚辛之用辛。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 8 Then gstrQiongTBJ += "癸水生于未月(庚辛壬癸)：庚辛为生身之本，但丁火司权，金难敌火，宜兼用比劫，方得庚辛之用辛。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 9 Then gstrQiongTBJ += "癸水生于申月(丁)：庚金得禄，必丁火制金为用，丁火以通根午戌未为妙。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 10 Then gstrQiongTBJ += "癸水生于酉月(辛丙)：辛金为用，丙火佐之，名水暖金温，须隔位同透，为妙。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 11 Then gstrQiongTBJ += "癸水生于戌月(辛甲壬癸)：专用辛金，忌戊土，要比劫滋甲，制戊为妙。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 12 Then gstrQiongTBJ += "癸水生于亥月(庚辛戊丁)：亥中甲木长生，泄散元神，宜用庚辛，水多用戊，金多用丁。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 1 Then gstrQiongTBJ += "癸水生于子月(丙辛)：丙火解冻，辛金滋扶。"
        If BaZi(5) = "癸" And IntDiZhishu(BaZi(4)) = 2 Then gstrQiongTBJ += "癸水生于丑月(丙丁)：丙火解冻，通根寅巳午未戌，方妙，癸巳会党，年透丁火，名雪后灯光，夜生者贵，支成火局，又宜用庚辛。"
    End Sub
    ''' <summary>
    ''' Result of getTKDCH: a year header followed by one line per matching day, in the form date,
    ''' full-width space, stem-branch. For years outside 2021 to 2036 it is not assigned here and
    ''' keeps whatever it held before.
    ''' </summary>
    Public gstrTKDCH As String
    ''' <summary>
    ''' Collects the day offsets 0 to 366 whose stem-branch equals gstrBazitkdch(1, 3),
    ''' gstrBazitkdch(2, 3) or BaZi(5) + BaZi(6), then writes them out as calendar dates. Because
    ''' getRiganzhi's stem and branch residues repeat together every 60 offsets, each target matches
    ''' 6 or 7 of the 367 offsets. That means at most 21 entries are stored, within the 50 slots of
    ''' intSum.
    ''' </summary>
    Sub getTKDCH()

        ' All three are Short. intSum(50) has slots 0 to 50, and only slot 1 onward receives
        ' matches.
        Dim intI, I4, intSum(50) As Short

        ' The header lines differ only in the year, and a year without a line here gets no header.
        If CurYear = 2021 Then gstrTKDCH = "2021年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2022 Then gstrTKDCH = "2022年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2023 Then gstrTKDCH = "2023年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2024 Then gstrTKDCH = "2024年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2025 Then gstrTKDCH = "2025年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2026 Then gstrTKDCH = "2026年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2027 Then gstrTKDCH = "2027年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2028 Then gstrTKDCH = "2028年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2029 Then gstrTKDCH = "2029年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2030 Then gstrTKDCH = "2030年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2031 Then gstrTKDCH = "2031年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2032 Then gstrTKDCH = "2032年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2033 Then gstrTKDCH = "2033年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2034 Then gstrTKDCH = "2034年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2035 Then gstrTKDCH = "2035年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf
        If CurYear = 2036 Then gstrTKDCH = "2036年需注意的日子，尤其是小孩子(以下全部为阳历日期)：" & vbCrLf

        ' This is called ahead of the scan below, which reads gstrBazitkdch(1, 3) and
        ' gstrBazitkdch(2, 3).
        Strtkdch()
        For intI = 1 To 50 : intSum(intI) = 0 : Next
        ' I4 is the next free slot in intSum and ends one past the last match, so I4 - 1 is the
        ' match count. intI is the day offset, where 0 means 1 January.
        I4 = 1 : intI = 0
        ' Loop Until intI > 366 runs offsets 0 through 366 inclusive, 367 days in all, so a leap
        ' year's last day (offset 365) is covered. In a common year, offsets 365 and 366 fall on 1
        ' and 2 January of the next year.
        Do
            ' The three tests are independent. If two targets are the same string, a matching day
            ' is stored twice and listed twice.
            If getRiganzhi(intI) = gstrBazitkdch(1, 3) Then intSum(I4) = intI : I4 += 1
            If getRiganzhi(intI) = gstrBazitkdch(2, 3) Then intSum(I4) = intI : I4 += 1
            ' Offsets are tested in rising order, so the stored entries and the printed list are
            ' chronological.
            If getRiganzhi(intI) = BaZi(5) + BaZi(6) Then intSum(I4) = intI : I4 += 1
            intI += 1
        Loop Until intI > 366

        ' Each year block differs only in the base date literal, and the stored offset is added as
        ' days to 1 January of CurYear. Example: offset 59 in 2021 gives 2021-03-01, since January
        ' adds 31 and February adds 28.
        If CurYear = 2021 Then
            For intI = 1 To I4 - 1
                ' The stem-branch is recomputed from the stored offset rather than kept from the
                ' scan, and the separator is a full-width space.
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2021#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2022 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2022#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2023 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2023#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2024 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2024#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2025 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2025#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2026 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2026#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2027 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2027#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2028 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2028#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2029 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2029#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2030 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2030#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2031 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2031#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2032 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2032#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2033 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2033#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2034 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2034#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2035 Then
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2035#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If

        If CurYear = 2036 Then
            ' If no offset matched, I4 stays 1 and For 1 To 0 runs no iteration, which leaves only
            ' the header.
            For intI = 1 To I4 - 1
                gstrTKDCH += Format(DateAdd(DateInterval.Day, intSum(intI), #1/1/2036#), "yyyy-MM-dd") + "　" + getRiganzhi(intSum(intI)) + vbCrLf
            Next
        End If
    End Sub
    ''' <summary>
    ''' Turns a day offset from 1 January of CurYear into a stem-branch string. Each year has its
    ''' own starting constants for the 10-stem and 12-branch cycles. From one year to the next, both
    ''' constants advance by the year's length reduced mod 10 and mod 12, which is 5 after a 365-day
    ''' year and 6 after a 366-day one. Example: 2020 has 366 days, so 2021's stem constant is (10 +
    ''' 6) Mod 10 = 6 and its branch constant is (4 + 6) Mod 12 = 10.
    ''' </summary>
    Public Function getRiganzhi(ByRef inti As Short) As String
        ' Both start at 0, so for a CurYear outside 2017 to 2036 no block assigns them. The zero
        ' fallback below then yields indices 10 and 12 for every offset.
        Dim intT, intD As Short
        If CurYear = 2017 Then
            intT = (inti + 5) Mod 10
            intD = (inti + 1) Mod 12
        End If

        If CurYear = 2018 Then
            intT = (inti + 10) Mod 10
            intD = (inti + 6) Mod 12
        End If

        If CurYear = 2019 Then
            intT = (inti + 5) Mod 10
            intD = (inti + 11) Mod 12
        End If

        If CurYear = 2020 Then
            intT = (inti + 10) Mod 10
            intD = (inti + 4) Mod 12
        End If

        ' Offset 0 in 2021 gives (0 + 6) Mod 10 = 6 and (0 + 10) Mod 12 = 10, which makes
        ' ArrTiangan(6) + ArrDizhi(10).
        If CurYear = 2021 Then
            intT = (inti + 6) Mod 10
            intD = (inti + 10) Mod 12
        End If

        If CurYear = 2022 Then
            intT = (inti + 1) Mod 10
            intD = (inti + 3) Mod 12
        End If

        If CurYear = 2023 Then
            intT = (inti + 6) Mod 10
            intD = (inti + 8) Mod 12
        End If

        If CurYear = 2024 Then
            intT = (inti + 1) Mod 10
            intD = (inti + 1) Mod 12
        End If

        If CurYear = 2025 Then
            intT = (inti + 7) Mod 10
            intD = (inti + 7) Mod 12
        End If

        ' A constant equal to the modulus, such as 12 here, adds nothing to the residue, so 2026's
        ' branch index is just inti Mod 12 before the zero fallback.
        If CurYear = 2026 Then
            intT = (inti + 2) Mod 10
            intD = (inti + 12) Mod 12
        End If

        If CurYear = 2027 Then
            intT = (inti + 7) Mod 10
            intD = (inti + 5) Mod 12
        End If

        If CurYear = 2028 Then
            intT = (inti + 2) Mod 10
            intD = (inti + 10) Mod 12
        End If

        If CurYear = 2029 Then
            intT = (inti + 8) Mod 10
            intD = (inti + 4) Mod 12
        End If

        If CurYear = 2030 Then
            intT = (inti + 3) Mod 10
            intD = (inti + 9) Mod 12
        End If

        If CurYear = 2031 Then
            intT = (inti + 8) Mod 10
            intD = (inti + 2) Mod 12
        End If

        If CurYear = 2032 Then
            intT = (inti + 3) Mod 10
            intD = (inti + 7) Mod 12
        End If

        If CurYear = 2033 Then
            intT = (inti + 9) Mod 10
            intD = (inti + 1) Mod 12
        End If

        If CurYear = 2034 Then
            intT = (inti + 4) Mod 10
            intD = (inti + 6) Mod 12
        End If

        If CurYear = 2035 Then
            intT = (inti + 9) Mod 10
            intD = (inti + 11) Mod 12
        End If

        If CurYear = 2036 Then
            intT = (inti + 4) Mod 10
            intD = (inti + 4) Mod 12
        End If

        ' Mod returns 0 to 9 and 0 to 11, while the lookups below use indices 1 to 10 and 1 to 12,
        ' so a zero residue maps to the last entry. Example: 2021 with offset 4 gives (4 + 6) Mod
        ' 10 = 0, so the stem index becomes 10, and (4 + 10) Mod 12 = 2 for the branch.
        If intT = 0 Then intT = 10
        If intD = 0 Then intD = 12
        ' Concatenates the stem entry and the branch entry into the form that getTKDCH compares
        ' against BaZi(5) + BaZi(6) and the gstrBazitkdch targets.
        getRiganzhi = ArrTiangan(intT) + ArrDizhi(intD)

    End Function
End Module
