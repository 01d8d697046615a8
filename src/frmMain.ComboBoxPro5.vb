Option Compare Text
Option Explicit On

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------------------------------------------------
    '               地区连接COMBO
    Private Sub ComboBoxPro5()
        ' Under Option Compare Text this match ignores case. A province with no Case here leaves
        ' ComboBoxCou's items and text as they were.
        Select Case ComboBoxPro.Text
            ' ComboBoxPro.Text must equal a Case label exactly apart from letter case, so a value
            ' with extra spaces or any other province name falls through every Case. Each Case
            ' keeps the same three steps: clear the county list, add that province's entries, then
            ' set the text.
            Case "陕西"
                ' The list is cleared before filling so that counties from the previous province
                ' never stay behind.
                ComboBoxCou.Items.Clear()
                ' Shaanxi's 96 entries run from here to the last Add of this Case. They form ten
                ' groups by city prefix, and each group opens with its own 市区 entry.
                ComboBoxCou.Items.Add("西安市区")
                ComboBoxCou.Items.Add("西安阎良区")
                ComboBoxCou.Items.Add("西安临潼区")
                ComboBoxCou.Items.Add("西安长安区")
                ComboBoxCou.Items.Add("西安蓝田县")
                ComboBoxCou.Items.Add("西安周至县")
                ComboBoxCou.Items.Add("西安户县")
                ComboBoxCou.Items.Add("西安高陵县")
                ComboBoxCou.Items.Add("铜川市区")
                ComboBoxCou.Items.Add("铜川宜君县")
                ComboBoxCou.Items.Add("宝鸡市区")
                ComboBoxCou.Items.Add("宝鸡凤翔县")
                ComboBoxCou.Items.Add("宝鸡岐山县")
                ComboBoxCou.Items.Add("宝鸡扶风县")
                ComboBoxCou.Items.Add("宝鸡眉县")
                ComboBoxCou.Items.Add("宝鸡陇县")
                ComboBoxCou.Items.Add("宝鸡千阳县")
                ComboBoxCou.Items.Add("宝鸡麟游县")
                ComboBoxCou.Items.Add("宝鸡凤县")
                ComboBoxCou.Items.Add("宝鸡太白县")
                ComboBoxCou.Items.Add("咸阳市区")
                ComboBoxCou.Items.Add("咸阳杨凌区")
                ComboBoxCou.Items.Add("咸阳三原县")
                ComboBoxCou.Items.Add("咸阳泾阳县")
                ComboBoxCou.Items.Add("咸阳乾县")
                ComboBoxCou.Items.Add("咸阳礼泉县")
                ComboBoxCou.Items.Add("咸阳永寿县")
                ComboBoxCou.Items.Add("咸阳彬县")
                ComboBoxCou.Items.Add("咸阳长武县")
                ComboBoxCou.Items.Add("咸阳旬邑县")
                ComboBoxCou.Items.Add("咸阳淳化县")
                ComboBoxCou.Items.Add("咸阳武功县")
                ComboBoxCou.Items.Add("咸阳兴平市")
                ComboBoxCou.Items.Add("渭南市区")
                ComboBoxCou.Items.Add("渭南华县")
                ComboBoxCou.Items.Add("渭南潼关县")
                ComboBoxCou.Items.Add("渭南大荔县")
                ComboBoxCou.Items.Add("渭南合阳县")
                ComboBoxCou.Items.Add("渭南澄城县")
                ComboBoxCou.Items.Add("渭南蒲城县")
                ComboBoxCou.Items.Add("渭南白水县")
                ComboBoxCou.Items.Add("渭南富平县")
                ComboBoxCou.Items.Add("渭南韩城市")
                ComboBoxCou.Items.Add("渭南华阴市")
                ComboBoxCou.Items.Add("延安市区")
                ComboBoxCou.Items.Add("延安延长县")
                ComboBoxCou.Items.Add("延安延川县")
                ComboBoxCou.Items.Add("延安子长县")
                ComboBoxCou.Items.Add("延安安塞县")
                ComboBoxCou.Items.Add("延安志丹县")
                ComboBoxCou.Items.Add("延安甘泉县")
                ComboBoxCou.Items.Add("延安富县")
                ComboBoxCou.Items.Add("延安洛川县")
                ComboBoxCou.Items.Add("延安宜川县")
                ComboBoxCou.Items.Add("延安黄龙县")
                ComboBoxCou.Items.Add("延安黄陵县")
                ComboBoxCou.Items.Add("汉中市区")
                ComboBoxCou.Items.Add("汉中南郑县")
                ComboBoxCou.Items.Add("汉中城固县")
                ComboBoxCou.Items.Add("汉中洋县")
                ComboBoxCou.Items.Add("汉中西乡县")
                ComboBoxCou.Items.Add("汉中勉县")
                ComboBoxCou.Items.Add("汉中宁强县")
                ComboBoxCou.Items.Add("汉中略阳县")
                ComboBoxCou.Items.Add("汉中镇巴县")
                ComboBoxCou.Items.Add("汉中留坝县")
                ComboBoxCou.Items.Add("汉中佛坪县")
                ComboBoxCou.Items.Add("榆林市区")
                ComboBoxCou.Items.Add("榆林神木县")
                ComboBoxCou.Items.Add("榆林府谷县")
                ComboBoxCou.Items.Add("榆林横山县")
                ComboBoxCou.Items.Add("榆林靖边县")
                ComboBoxCou.Items.Add("榆林定边县")
                ComboBoxCou.Items.Add("榆林绥德县")
                ComboBoxCou.Items.Add("榆林米脂县")
                ComboBoxCou.Items.Add("榆林佳县")
                ComboBoxCou.Items.Add("榆林吴堡县")
                ComboBoxCou.Items.Add("榆林清涧县")
                ComboBoxCou.Items.Add("榆林子洲县")
                ComboBoxCou.Items.Add("安康市区")
                ComboBoxCou.Items.Add("安康汉阴县")
                ComboBoxCou.Items.Add("安康石泉县")
                ComboBoxCou.Items.Add("安康宁陕县")
                ComboBoxCou.Items.Add("安康紫阳县")
                ComboBoxCou.Items.Add("安康岚皋县")
                ComboBoxCou.Items.Add("安康平利县")
                ComboBoxCou.Items.Add("安康镇坪县")
                ComboBoxCou.Items.Add("安康旬阳县")
                ComboBoxCou.Items.Add("安康白河县")
                ComboBoxCou.Items.Add("商洛市区")
                ComboBoxCou.Items.Add("商洛洛南县")
                ComboBoxCou.Items.Add("商洛丹凤县")
                ComboBoxCou.Items.Add("商洛商南县")
                ComboBoxCou.Items.Add("商洛山阳县")
                ComboBoxCou.Items.Add("商洛镇安县")
                ComboBoxCou.Items.Add("商洛柞水县")
                ' Every case ends by setting the text to its own first added entry. Keep the two
                ' in step when a list is edited.
                ComboBoxCou.Text = "西安市区"
            ' Gansu adds 82 entries. Most groups open with a 市区 entry, but the 甘南州 group starts
            ' with 合作市, and 嘉峪关 has only its 市区 entry, so the group heads are not uniform here.
            Case "甘肃"
                ComboBoxCou.Items.Clear()
                ComboBoxCou.Items.Add("兰州市区")
                ComboBoxCou.Items.Add("兰州红古区")
                ComboBoxCou.Items.Add("兰州永登县")
                ComboBoxCou.Items.Add("兰州皋兰县")
                ComboBoxCou.Items.Add("兰州榆中县")
                ComboBoxCou.Items.Add("嘉峪关市区")
                ComboBoxCou.Items.Add("金昌市区")
                ComboBoxCou.Items.Add("金昌永昌县")
                ComboBoxCou.Items.Add("白银市区")
                ComboBoxCou.Items.Add("白银平川区")
                ComboBoxCou.Items.Add("白银靖远县")
                ComboBoxCou.Items.Add("白银会宁县")
                ComboBoxCou.Items.Add("白银景泰县")
                ComboBoxCou.Items.Add("天水市区")
                ComboBoxCou.Items.Add("天水清水县")
                ComboBoxCou.Items.Add("天水秦安县")
                ComboBoxCou.Items.Add("天水甘谷县")
                ComboBoxCou.Items.Add("天水武山县")
                ComboBoxCou.Items.Add("天水张家川县")
                ComboBoxCou.Items.Add("武威市区")
                ComboBoxCou.Items.Add("武威民勤县")
                ComboBoxCou.Items.Add("武威古浪县")
                ComboBoxCou.Items.Add("武威天祝县")
                ComboBoxCou.Items.Add("张掖市区")
                ComboBoxCou.Items.Add("张掖肃南县")
                ComboBoxCou.Items.Add("张掖民乐县")
                ComboBoxCou.Items.Add("张掖临泽县")
                ComboBoxCou.Items.Add("张掖高台县")
                ComboBoxCou.Items.Add("张掖山丹县")
                ComboBoxCou.Items.Add("平凉市区")
                ComboBoxCou.Items.Add("平凉泾川县")
                ComboBoxCou.Items.Add("平凉灵台县")
                ComboBoxCou.Items.Add("平凉崇信县")
                ComboBoxCou.Items.Add("平凉华亭县")
                ComboBoxCou.Items.Add("平凉庄浪县")
                ComboBoxCou.Items.Add("平凉静宁县")
                ComboBoxCou.Items.Add("酒泉市区")
                ComboBoxCou.Items.Add("酒泉金塔县")
                ComboBoxCou.Items.Add("酒泉肃北县")
                ComboBoxCou.Items.Add("酒泉阿克塞县")
                ComboBoxCou.Items.Add("酒泉玉门市")
                ComboBoxCou.Items.Add("酒泉敦煌市")
                ComboBoxCou.Items.Add("庆阳市区")
                ComboBoxCou.Items.Add("庆阳庆城县")
                ComboBoxCou.Items.Add("庆阳环县")
                ComboBoxCou.Items.Add("庆阳华池县")
                ComboBoxCou.Items.Add("庆阳合水县")
                ComboBoxCou.Items.Add("庆阳正宁县")
                ComboBoxCou.Items.Add("庆阳宁县")
                ComboBoxCou.Items.Add("庆阳镇原县")
                ComboBoxCou.Items.Add("定西市区")
                ComboBoxCou.Items.Add("定西通渭县")
                ComboBoxCou.Items.Add("定西陇西县")
                ComboBoxCou.Items.Add("定西渭源县")
                ComboBoxCou.Items.Add("定西临洮县")
                ComboBoxCou.Items.Add("定西漳县")
                ComboBoxCou.Items.Add("定西岷县")
                ComboBoxCou.Items.Add("陇南市区")
                ComboBoxCou.Items.Add("陇南成县")
                ComboBoxCou.Items.Add("陇南文县")
                ComboBoxCou.Items.Add("陇南宕昌县")
                ComboBoxCou.Items.Add("陇南康县")
                ComboBoxCou.Items.Add("陇南西和县")
                ComboBoxCou.Items.Add("陇南礼县")
                ComboBoxCou.Items.Add("陇南徽县")
                ComboBoxCou.Items.Add("陇南两当县")
                ComboBoxCou.Items.Add("临夏州市区")
                ComboBoxCou.Items.Add("临夏州临夏县")
                ComboBoxCou.Items.Add("临夏州积山县")
                ComboBoxCou.Items.Add("临夏州康乐县")
                ComboBoxCou.Items.Add("临夏州永靖县")
                ComboBoxCou.Items.Add("临夏州广河县")
                ComboBoxCou.Items.Add("临夏州和政县")
                ComboBoxCou.Items.Add("临夏州东乡县")
                ComboBoxCou.Items.Add("甘南州合作市")
                ComboBoxCou.Items.Add("甘南州临潭县")
                ComboBoxCou.Items.Add("甘南州卓尼县")
                ComboBoxCou.Items.Add("甘南州舟曲县")
                ComboBoxCou.Items.Add("甘南州迭部县")
                ComboBoxCou.Items.Add("甘南州玛曲县")
                ComboBoxCou.Items.Add("甘南州碌曲县")
                ComboBoxCou.Items.Add("甘南州夏河县")
                ' This must stay equal to the first Add of this Case; if the list is reordered or
                ' renamed, this string changes with it.
                ComboBoxCou.Text = "兰州市区"
            ' Qinghai adds 40 entries. Only the 西宁 group has a 市区 entry; every other entry joins a
            ' region or prefecture prefix to a county or city name.
            Case "青海"
                ComboBoxCou.Items.Clear()
                ComboBoxCou.Items.Add("西宁市区")
                ComboBoxCou.Items.Add("西宁大通县")
                ComboBoxCou.Items.Add("西宁湟中县")
                ComboBoxCou.Items.Add("西宁湟源县")
                ComboBoxCou.Items.Add("海东地区平安县")
                ComboBoxCou.Items.Add("海东地区民和县")
                ComboBoxCou.Items.Add("海东地区乐都县")
                ComboBoxCou.Items.Add("海东地区互助县")
                ComboBoxCou.Items.Add("海东地区化隆县")
                ComboBoxCou.Items.Add("海东地区循化县")
                ComboBoxCou.Items.Add("海北州门源县")
                ComboBoxCou.Items.Add("海北州祁连县")
                ComboBoxCou.Items.Add("海北州海晏县")
                ComboBoxCou.Items.Add("海北州刚察县")
                ComboBoxCou.Items.Add("黄南州同仁县")
                ComboBoxCou.Items.Add("黄南州尖扎县")
                ComboBoxCou.Items.Add("黄南州泽库县")
                ComboBoxCou.Items.Add("黄南州河南县")
                ComboBoxCou.Items.Add("海南州共和县")
                ComboBoxCou.Items.Add("海南州同德县")
                ComboBoxCou.Items.Add("海南州贵德县")
                ComboBoxCou.Items.Add("海南州兴海县")
                ComboBoxCou.Items.Add("海南州贵南县")
                ComboBoxCou.Items.Add("果洛州玛沁县")
                ComboBoxCou.Items.Add("果洛州班玛县")
                ComboBoxCou.Items.Add("果洛州甘德县")
                ComboBoxCou.Items.Add("果洛州达日县")
                ComboBoxCou.Items.Add("果洛州久治县")
                ComboBoxCou.Items.Add("果洛州玛多县")
                ComboBoxCou.Items.Add("玉树州玉树县")
                ComboBoxCou.Items.Add("玉树州杂多县")
                ComboBoxCou.Items.Add("玉树州称多县")
                ComboBoxCou.Items.Add("玉树州治多县")
                ComboBoxCou.Items.Add("玉树州囊谦县")
                ComboBoxCou.Items.Add("玉树州曲麻莱县")
                ComboBoxCou.Items.Add("海西州格尔木市")
                ComboBoxCou.Items.Add("海西州德令哈市")
                ComboBoxCou.Items.Add("海西州乌兰县")
                ComboBoxCou.Items.Add("海西州都兰县")
                ComboBoxCou.Items.Add("海西州天峻县")
                ComboBoxCou.Text = "西宁市区"
            ' Ningxia adds 18 entries in five groups (4, 2, 4, 5 and 3 entries), and each group
            ' opens with its 市区 entry.
            Case "宁夏"
                ComboBoxCou.Items.Clear()
                ComboBoxCou.Items.Add("银川市区")
                ComboBoxCou.Items.Add("银川永宁县")
                ComboBoxCou.Items.Add("银川贺兰县")
                ComboBoxCou.Items.Add("银川灵武市")
                ComboBoxCou.Items.Add("石嘴山市区")
                ComboBoxCou.Items.Add("石嘴山平罗县")
                ComboBoxCou.Items.Add("吴忠市区")
                ComboBoxCou.Items.Add("吴忠盐池县")
                ComboBoxCou.Items.Add("吴忠同心县")
                ComboBoxCou.Items.Add("吴忠青铜峡市")
                ComboBoxCou.Items.Add("固原市区")
                ComboBoxCou.Items.Add("固原西吉县")
                ComboBoxCou.Items.Add("固原隆德县")
                ComboBoxCou.Items.Add("固原泾源县")
                ComboBoxCou.Items.Add("固原彭阳县")
                ComboBoxCou.Items.Add("中卫市区")
                ComboBoxCou.Items.Add("中卫中宁县")
                ComboBoxCou.Items.Add("中卫海原县")
                ComboBoxCou.Text = "银川市区"
            ' Xinjiang adds 91 entries. The prefixes keep their 市, 地区 or 州 part, which is why the
            ' first entry reads 乌鲁木齐市市区, and the last four are lone 市区 entries with no counties
            ' after them.
            Case "新疆"
                ComboBoxCou.Items.Clear()
                ComboBoxCou.Items.Add("乌鲁木齐市市区")
                ComboBoxCou.Items.Add("乌鲁木齐市达坂城区")
                ComboBoxCou.Items.Add("乌鲁木齐市乌鲁木齐县")
                ComboBoxCou.Items.Add("克拉玛依市市区")
                ComboBoxCou.Items.Add("克拉玛依市白碱滩区")
                ComboBoxCou.Items.Add("克拉玛依市乌尔禾区")
                ComboBoxCou.Items.Add("吐鲁番地区吐鲁番市")
                ComboBoxCou.Items.Add("吐鲁番地区鄯善县")
                ComboBoxCou.Items.Add("吐鲁番地区托克逊县")
                ComboBoxCou.Items.Add("哈密地区哈密市")
                ComboBoxCou.Items.Add("哈密地区伊吾县")
                ComboBoxCou.Items.Add("昌吉州昌吉市")
                ComboBoxCou.Items.Add("昌吉州阜康市")
                ComboBoxCou.Items.Add("昌吉州米泉市")
                ComboBoxCou.Items.Add("昌吉州呼图壁县")
                ComboBoxCou.Items.Add("昌吉州玛纳斯县")
                ComboBoxCou.Items.Add("昌吉州奇台县")
                ComboBoxCou.Items.Add("昌吉州吉木萨尔县")
                ComboBoxCou.Items.Add("昌吉州木垒县")
                ComboBoxCou.Items.Add("博尔塔拉州博乐市")
                ComboBoxCou.Items.Add("博尔塔拉州精河县")
                ComboBoxCou.Items.Add("博尔塔拉州温泉县")
                ComboBoxCou.Items.Add("巴音郭楞州库尔勒市")
                ComboBoxCou.Items.Add("巴音郭楞州轮台县")
                ComboBoxCou.Items.Add("巴音郭楞州尉犁县")
                ComboBoxCou.Items.Add("巴音郭楞州若羌县")
                ComboBoxCou.Items.Add("巴音郭楞州且末县")
                ComboBoxCou.Items.Add("巴音郭楞州焉耆县")
                ComboBoxCou.Items.Add("巴音郭楞州和静县")
                ComboBoxCou.Items.Add("巴音郭楞州和硕县")
                ComboBoxCou.Items.Add("巴音郭楞州博湖县")
                ComboBoxCou.Items.Add("阿克苏地区阿克苏市")
                ComboBoxCou.Items.Add("阿克苏地区温宿县")
                ComboBoxCou.Items.Add("阿克苏地区库车县")
                ComboBoxCou.Items.Add("阿克苏地区沙雅县")
                ComboBoxCou.Items.Add("阿克苏地区新和县")
                ComboBoxCou.Items.Add("阿克苏地区拜城县")
                ComboBoxCou.Items.Add("阿克苏地区乌什县")
                ComboBoxCou.Items.Add("阿克苏地区阿瓦提县")
                ComboBoxCou.Items.Add("阿克苏地区柯坪县")
                ComboBoxCou.Items.Add("阿图什市市区")
                ComboBoxCou.Items.Add("阿图什市阿克陶县")
                ComboBoxCou.Items.Add("阿图什市阿合奇县")
                ComboBoxCou.Items.Add("阿图什市乌恰县")
                ComboBoxCou.Items.Add("喀什地区喀什市")
                ComboBoxCou.Items.Add("喀什地区疏附县")
                ComboBoxCou.Items.Add("喀什地区疏勒县")
                ComboBoxCou.Items.Add("喀什地区英吉沙县")
                ComboBoxCou.Items.Add("喀什地区泽普县")
                ComboBoxCou.Items.Add("喀什地区莎车县")
                ComboBoxCou.Items.Add("喀什地区叶城县")
                ComboBoxCou.Items.Add("喀什地区麦盖提县")
                ComboBoxCou.Items.Add("喀什地区岳普湖县")
                ComboBoxCou.Items.Add("喀什地区伽师县")
                ComboBoxCou.Items.Add("喀什地区巴楚县")
                ComboBoxCou.Items.Add("和田地区和田市")
                ComboBoxCou.Items.Add("和田地区和田县")
                ComboBoxCou.Items.Add("和田地区墨玉县")
                ComboBoxCou.Items.Add("和田地区皮山县")
                ComboBoxCou.Items.Add("和田地区洛浦县")
                ComboBoxCou.Items.Add("和田地区策勒县")
                ComboBoxCou.Items.Add("和田地区于田县")
                ComboBoxCou.Items.Add("和田地区民丰县")
                ComboBoxCou.Items.Add("伊犁州伊宁市")
                ComboBoxCou.Items.Add("伊犁州奎屯市")
                ComboBoxCou.Items.Add("伊犁州伊宁县")
                ComboBoxCou.Items.Add("伊犁州察布查尔县")
                ComboBoxCou.Items.Add("伊犁州霍城县")
                ComboBoxCou.Items.Add("伊犁州巩留县")
                ComboBoxCou.Items.Add("伊犁州新源县")
                ComboBoxCou.Items.Add("伊犁州昭苏县")
                ComboBoxCou.Items.Add("伊犁州特克斯县")
                ComboBoxCou.Items.Add("伊犁州尼勒克县")
                ComboBoxCou.Items.Add("塔城地区塔城市")
                ComboBoxCou.Items.Add("塔城地区乌苏市")
                ComboBoxCou.Items.Add("塔城地区额敏县")
                ComboBoxCou.Items.Add("塔城地区沙湾县")
                ComboBoxCou.Items.Add("塔城地区托里县")
                ComboBoxCou.Items.Add("塔城地区裕民县")
                ComboBoxCou.Items.Add("塔城地区和布克赛尔县")
                ComboBoxCou.Items.Add("阿勒泰地区阿勒泰市")
                ComboBoxCou.Items.Add("阿勒泰地区布尔津县")
                ComboBoxCou.Items.Add("阿勒泰地区富蕴县")
                ComboBoxCou.Items.Add("阿勒泰地区福海县")
                ComboBoxCou.Items.Add("阿勒泰地区哈巴河县")
                ComboBoxCou.Items.Add("阿勒泰地区青河县")
                ComboBoxCou.Items.Add("阿勒泰地区吉木乃县")
                ComboBoxCou.Items.Add("石河子市市区")
                ComboBoxCou.Items.Add("阿拉尔市市区")
                ComboBoxCou.Items.Add("图木舒克市市区")
                ComboBoxCou.Items.Add("五家渠市市区")
                ' This includes the doubled 市 of the first Add above, so it matches that entry
                ' exactly.
                ComboBoxCou.Text = "乌鲁木齐市市区"
            ' Taiwan adds 21 entries with no city prefix, unlike the mainland cases; the 市 entries
            ' come first and the 县 entries follow.
            Case "台湾"
                ComboBoxCou.Items.Clear()
                ComboBoxCou.Items.Add("台北市")
                ComboBoxCou.Items.Add("高雄市")
                ComboBoxCou.Items.Add("基隆市")
                ComboBoxCou.Items.Add("台中市")
                ComboBoxCou.Items.Add("台南市")
                ComboBoxCou.Items.Add("新竹市")
                ComboBoxCou.Items.Add("嘉义市")
                ComboBoxCou.Items.Add("台北县")
                ComboBoxCou.Items.Add("宜兰县")
                ComboBoxCou.Items.Add("桃园县")
                ComboBoxCou.Items.Add("苗栗县")
                ComboBoxCou.Items.Add("台中县")
                ComboBoxCou.Items.Add("彰化县")
                ComboBoxCou.Items.Add("南投县")
                ComboBoxCou.Items.Add("云林县")
                ComboBoxCou.Items.Add("台南县")
                ComboBoxCou.Items.Add("高雄县")
                ComboBoxCou.Items.Add("屏东县")
                ComboBoxCou.Items.Add("台东县")
                ComboBoxCou.Items.Add("花莲县")
                ComboBoxCou.Items.Add("澎湖县")
                ComboBoxCou.Text = "台北市"
            Case "香港"
                ' The list is cleared here too, so a long list from the previous province is
                ' replaced by the single entry rather than added to.
                ComboBoxCou.Items.Clear()
                ' Hong Kong and Macau each get a single "市区" entry, so choosing one always yields
                ' that county.
                ComboBoxCou.Items.Add("市区")
                ComboBoxCou.Text = "市区"
            ' Macau repeats Hong Kong's steps in its own Case, so editing one of the two Cases
            ' leaves the other as it is.
            Case "澳门"
                ComboBoxCou.Items.Clear()
                ComboBoxCou.Items.Add("市区")
                ComboBoxCou.Text = "市区"
            Case "未知地"
                ComboBoxCou.Items.Clear()
                ' The unknown place uses the same text for province and county.
                ComboBoxCou.Items.Add("未知地")
                ComboBoxCou.Text = "未知地"
        End Select
    End Sub
    ''' <summary>
    ''' Opens the print window only when paibaziOk is True. This handler reads the flag but never
    ''' changes it, so repeated clicks give the same outcome while the flag stays as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '打印八字
        If Not paibaziOk Then  '当没有排出八字的时候
            ' MsgBox is modal, so the handler waits for the user to close it before Exit Sub runs.
            MsgBox("您还没有排出八字来！")
            ' Exit Sub leaves before the Else branch, so no print form is created while the flag
            ' is False.
            Exit Sub
        Else
            ' A new form is created on every click. Show does not block, so several print windows
            ' can be open at once.
            Dim k As New frmPaint
            ' The local reference k goes out of scope when the handler ends, but the shown form
            ' stays open until the user closes it.
            k.Show()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the right-clicked tree node after confirmation. A level-0 node deletes every
    ''' top-level file in the folder whose first dot-part equals its text, then shifts the category
    ''' arrays down one slot and removes the node. A deeper node shifts its client slots, deletes
    ''' the one file at FilePath and removes the node. TreeView1.SelectedNode must not be Nothing,
    ''' because every step reads it.
    ''' </summary>
    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        '这个过程用来删除右击的节点
        Dim FilePath As String = KEHUJILUWENJIANJIA & TreeView1.SelectedNode.FullPath & ".rtf"
        ' FilePath, built above from the node's FullPath, is read only in the client branch; the
        ' category branch rebuilds each path from the file names it finds.
        Dim Msg As String, Style As MessageBoxButtons, Title As String  '定义弹窗显示信息
        Msg = "您要删除‘" & TreeView1.SelectedNode.Text & "’吗？"   '定义弹窗的文字信息
        Style = MessageBoxButtons.OKCancel  '定义有两个按钮
        Title = "确定删除"  '定义弹窗标题
        ' MessageBox.Show blocks until the box closes. For an OKCancel box, pressing Escape or the
        ' close button also returns Cancel.
        Dim Response As DialogResult = MessageBox.Show(Msg, Title, Style)
        ' Only Cancel stops here. Any other result goes on to delete.
        If Response = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        '--------------------------------------
        '如果删除的是大类
        If TreeView1.SelectedNode.Level = 0 Then
            ' The name is read before anything changes, so each file name can be compared with it.
            ' A level-0 node's Index is used below as its category slot in the arrays.
            Dim daleiName As String = TreeView1.SelectedNode.Text  '获取即将被删除的大类名
            ' The count is taken once. The loop below calls GetFiles again on every pass, so it
            ' relies on each call returning the same files in the same order.
            Dim wenjianshu As Integer = My.Computer.FileSystem.GetFiles(KEHUJILUWENJIANJIA).Count '获取客户信息文件数量
            '----------------------------------
            '这个过程是删除大类名为daleiName的所以信息文件
            Dim i, n As Integer
            ' n is both the number of matches so far and the next free slot in danleixiaozu.
            n = 0
            ' This holds full paths, not indexes. Slots run 0 to 2000, so a category can match at
            ' most 2001 files before the index goes out of range.
            Dim danleixiaozu(2000) As String '定义数组danleixiaozu(2000)用来挂载属于大类为daleiName的文件名称数组的索引
            ' an holds one file path split on backslashes; bn holds that file's name split into at
            ' most two parts.
            Dim an() As String
            Dim bn() As String
            ' GetFiles with only a folder argument lists the folder's top level, so files in
            ' subfolders are never matched or deleted.
            For i = 0 To wenjianshu - 1 '得到大类为daleiname的文件数组 且数量为n
                ' The last part after "\" is the bare file name, e.g. "C:\x\A.B.rtf" gives
                ' "A.B.rtf".
                an = Split(Replace(My.Computer.FileSystem.GetFiles(KEHUJILUWENJIANJIA)(i), "/", "\"), "\", , CompareMethod.Text) 'Mono 下列出的路径用“/”分隔，先统一成“\”
                ' The extension goes first, then only the first dot splits: "A.B.C.rtf" gives
                ' {"A", "B.C"}. bn(0) is the category and bn(1) the client, dots included.
                bn = Split(IO.Path.GetFileNameWithoutExtension(an(an.Length - 1)), ".", 2, CompareMethod.Text)
                ' Under Option Compare Text this equality ignores case. Any file whose first
                ' dot-part equals the category name must also have a second part, or bn(1) fails.
                If daleiName = bn(0) Then
                    ' The path is rebuilt from the category and the whole client part, so it names
                    ' the same file, e.g. "A.B.C.rtf".
                    danleixiaozu(n) = KEHUJILUWENJIANJIA & daleiName & "." & bn(1) & ".rtf" '将大类为daleiname的文件索引存在防止在danleixiaozu中
                    ' Only a match advances n, so slots 0 to n-1 hold exactly the paths to delete;
                    ' for example, three matches among ten files give n = 3.
                    n = n + 1
                End If
            Next
            '删除属于大类为daleiname的所有文件
            For i = 0 To n - 1
                ' There is no Try here. A failed delete ends the handler with earlier files
                ' already gone and the node still in the tree.
                My.Computer.FileSystem.DeleteFile(danleixiaozu(i)) '删除第i号文件名称数组中的第i号文件
            Next
            '后面的大类在数组里依次前移一位，与树中的节点一致
            Dim j As Integer
            ' Each category slot from the deleted one upward takes the next slot's client count,
            ' name and client pairs. With the deleted node at Index 1 and JIEDIANDALEI = 4, slots
            ' 1, 2 and 3 take the values of 2, 3 and 4. The last pass reads slot JIEDIANDALEI
            ' itself.
            For i = TreeView1.SelectedNode.Index To JIEDIANDALEI - 1
                intXiaoleiShu(i) = intXiaoleiShu(i + 1)
                arraylei(i, 0) = arraylei(i + 1, 0)
                ' The bound is the count just copied into slot i, so only the moved category's
                ' clients are copied; entries past that count in row i keep their old values.
                For j = 0 To intXiaoleiShu(i) - 1
                    arrayDanlei(i, j, 0) = arrayDanlei(i + 1, j, 0)
                    ' Both columns of each client pair move here, while the client branch below
                    ' moves only column 1.
                    arrayDanlei(i, j, 1) = arrayDanlei(i + 1, j, 1)
                Next
            Next
            ' The count is lowered only after the shift, because the loop bound above needs the
            ' old value.
            JIEDIANDALEI -= 1
            ' The node is removed only after every matching file has been deleted.
            TreeView1.Nodes.Remove(TreeView1.SelectedNode) ' 删除“右击”选中的节点，一定要有这句话，不然依然存在该节点。
        ElseIf TreeView1.SelectedNode.Level <> 0 Then
            '如果删除的是某小类
            Try
                ' The later clients move up one slot, so the slots keep the order of the nodes.
                ' With category Index 0 and client Index 2 slot 3 takes the name of slot 4, and
                ' so on; the last slot is blanked.
                Dim intDalei As Integer = TreeView1.SelectedNode.Parent.Index, intkk As Integer
                ' Parent is not Nothing here because Level is not 0. The loop runs from Index + 1
                ' to count - 2, so with 3 clients and Index 1 it runs from 2 to 1 and does
                ' nothing.
                For intkk = TreeView1.SelectedNode.Index + 1 To intXiaoleiShu(intDalei) - 2 '后面的小类依次前移，序号与树中的节点一致
                    ' Only column 1 moves; column 0 of each client slot stays where it is.
                    arrayDanlei(intDalei, intkk, 1) = arrayDanlei(intDalei, intkk + 1, 1)
                Next
                ' The slot at count - 1 is cleared. With a count of 0 the index is -1, so this
                ' assignment throws, and the Catch then skips both the decrement and the file
                ' delete.
                arrayDanlei(intDalei, intXiaoleiShu(intDalei) - 1, 1) = ""
                ' The count drops with the node, which leaves the tree below even when the
                ' file delete fails.
                intXiaoleiShu(intDalei) -= 1
                ' DeleteFile throws when FilePath names no existing file or the file cannot be
                ' removed. By then the slots and the count have already changed.
                My.Computer.FileSystem.DeleteFile(FilePath)
            Catch ex As Exception
                ' Errors are shown and swallowed, so the node removal below still runs.
                MessageBox.Show(ex.Message)
            End Try
            ' This sits outside the Try, so the node leaves the tree even when its file could not
            ' be deleted.
            TreeView1.SelectedNode.Remove() ' 删除“右击”选中的节点，一定要有这句话，不然依然存在该节点。
        End If
    End Sub

End Class
