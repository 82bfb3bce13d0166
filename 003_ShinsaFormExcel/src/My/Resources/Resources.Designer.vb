Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ShinsaFormExcel.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public ReadOnly Property S00_SoftVer() As String
            Get
                Return ResourceManager.GetString("S00_SoftVer", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_DaijinChijiCode() As String
            Get
                Return ResourceManager.GetString("S01_Current_DaijinChijiCode", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_IppanTokutei() As String
            Get
                Return ResourceManager.GetString("S01_Current_IppanTokutei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_KyokaBangou() As String
            Get
                Return ResourceManager.GetString("S01_Current_KyokaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_KyokaNendo() As String
            Get
                Return ResourceManager.GetString("S01_Current_KyokaNendo", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_KyokaYMD() As String
            Get
                Return ResourceManager.GetString("S01_Current_KyokaYMD", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_ShinsaTaishouJigyouNendoJi() As String
            Get
                Return ResourceManager.GetString("S01_Current_ShinsaTaishouJigyouNendoJi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_ShinsaTaishouJigyouNendoShi() As String
            Get
                Return ResourceManager.GetString("S01_Current_ShinsaTaishouJigyouNendoShi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_ShoriKubun01() As String
            Get
                Return ResourceManager.GetString("S01_Current_ShoriKubun01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Current_ShoriKubun02() As String
            Get
                Return ResourceManager.GetString("S01_Current_ShoriKubun02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_DairiNin01() As String
            Get
                Return ResourceManager.GetString("S01_DairiNin01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_DairiNin02() As String
            Get
                Return ResourceManager.GetString("S01_DairiNin02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_DenwaBangou() As String
            Get
                Return ResourceManager.GetString("S01_DenwaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_KinyuuBi() As String
            Get
                Return ResourceManager.GetString("S01_KinyuuBi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_MorePrevious_ShinsaTaishouJigyouNendoJi() As String
            Get
                Return ResourceManager.GetString("S01_MorePrevious_ShinsaTaishouJigyouNendoJi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_MorePrevious_ShinsaTaishouJigyouNendoShi() As String
            Get
                Return ResourceManager.GetString("S01_MorePrevious_ShinsaTaishouJigyouNendoShi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_MorePrevious_ShoriKubun01() As String
            Get
                Return ResourceManager.GetString("S01_MorePrevious_ShoriKubun01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_MorePrevious_ShoriKubun02() As String
            Get
                Return ResourceManager.GetString("S01_MorePrevious_ShoriKubun02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_DaijinChijiCode() As String
            Get
                Return ResourceManager.GetString("S01_Previous_DaijinChijiCode", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_IppanTokutei() As String
            Get
                Return ResourceManager.GetString("S01_Previous_IppanTokutei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_KyokaBangou() As String
            Get
                Return ResourceManager.GetString("S01_Previous_KyokaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_KyokaNendo() As String
            Get
                Return ResourceManager.GetString("S01_Previous_KyokaNendo", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_KyokaYMD() As String
            Get
                Return ResourceManager.GetString("S01_Previous_KyokaYMD", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_KyokaYMD1() As String
            Get
                Return ResourceManager.GetString("S01_Previous_KyokaYMD1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_ShinsaTaishouJigyouNendoJi() As String
            Get
                Return ResourceManager.GetString("S01_Previous_ShinsaTaishouJigyouNendoJi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_ShinsaTaishouJigyouNendoShi() As String
            Get
                Return ResourceManager.GetString("S01_Previous_ShinsaTaishouJigyouNendoShi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_ShoriKubun01() As String
            Get
                Return ResourceManager.GetString("S01_Previous_ShoriKubun01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Previous_ShoriKubun02() As String
            Get
                Return ResourceManager.GetString("S01_Previous_ShoriKubun02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_RenrakusakiDenwaBangou() As String
            Get
                Return ResourceManager.GetString("S01_RenrakusakiDenwaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_RenrakusakiFax() As String
            Get
                Return ResourceManager.GetString("S01_RenrakusakiFax", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_RenrakusakiShimei() As String
            Get
                Return ResourceManager.GetString("S01_RenrakusakiShimei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_RenrakusakiShozoku() As String
            Get
                Return ResourceManager.GetString("S01_RenrakusakiShozoku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShiKuChouSonCode() As String
            Get
                Return ResourceManager.GetString("S01_ShiKuChouSonCode", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Shimei() As String
            Get
                Return ResourceManager.GetString("S01_Shimei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShimeiKana() As String
            Get
                Return ResourceManager.GetString("S01_ShimeiKana", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShinsaKijunBi() As String
            Get
                Return ResourceManager.GetString("S01_ShinsaKijunBi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShinseiSha01() As String
            Get
                Return ResourceManager.GetString("S01_ShinseiSha01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShinseiSha02() As String
            Get
                Return ResourceManager.GetString("S01_ShinseiSha02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShinseiSha03() As String
            Get
                Return ResourceManager.GetString("S01_ShinseiSha03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShinseiUmu() As String
            Get
                Return ResourceManager.GetString("S01_ShinseiUmu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShinseiYMD() As String
            Get
                Return ResourceManager.GetString("S01_ShinseiYMD", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Shougou() As String
            Get
                Return ResourceManager.GetString("S01_Shougou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShougouKana() As String
            Get
                Return ResourceManager.GetString("S01_ShougouKana", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShouhiZeiKaikeiHouhou() As String
            Get
                Return ResourceManager.GetString("S01_ShouhiZeiKaikeiHouhou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ShozaiChi() As String
            Get
                Return ResourceManager.GetString("S01_ShozaiChi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_Sonota() As String
            Get
                Return ResourceManager.GetString("S01_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_TandokuRenketsu() As String
            Get
                Return ResourceManager.GetString("S01_TandokuRenketsu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ToukiKashoukyakuJisshiGaku() As String
            Get
                Return ResourceManager.GetString("S01_ToukiKashoukyakuJisshiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_UketoriTegataWaribikiDaka() As String
            Get
                Return ResourceManager.GetString("S01_UketoriTegataWaribikiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_UragakiTegataJoutoDaka() As String
            Get
                Return ResourceManager.GetString("S01_UragakiTegataJoutoDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_YuubinBangou() As String
            Get
                Return ResourceManager.GetString("S01_YuubinBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ZenkiKashoukyakuJisshiGaku() As String
            Get
                Return ResourceManager.GetString("S01_ZenkiKashoukyakuJisshiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S01_ZenzenkiGenkaShoukyakuJisshiGaku() As String
            Get
                Return ResourceManager.GetString("S01_ZenzenkiGenkaShoukyakuJisshiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_Fusai_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_Fusai_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_FusaiJunShisanGoukei() As String
            Get
                Return ResourceManager.GetString("S02_FusaiJunShisanGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_HyoukaKansanSagaku_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_HyoukaKansanSagaku_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_HyoukaKansanSagaku_KurinobeHeadgeSoneki() As String
            Get
                Return ResourceManager.GetString("S02_HyoukaKansanSagaku_KurinobeHeadgeSoneki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_HyoukaKansanSagaku_TochiSaihyoukaSagakuKin() As String
            Get
                Return ResourceManager.GetString("S02_HyoukaKansanSagaku_TochiSaihyoukaSagakuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_HyoukaKansanSagaku_YuukaShoukenHyoukaSagakuKin() As String
            Get
                Return ResourceManager.GetString("S02_HyoukaKansanSagaku_YuukaShoukenHyoukaSagakuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_JunShisanGoukei() As String
            Get
                Return ResourceManager.GetString("S02_JunShisanGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_Free01() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_Free01Label() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_Free02() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_Free02Label() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_JikoKabushiki() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_JikoKabushiki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_JikoKabushikiMoushikomiShoukoKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_JikoKabushikiMoushikomiShoukoKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_KurikoshiRiekiJouyoKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_KurikoshiRiekiJouyoKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_RiekiJouyoKinGoukei() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_RiekiJouyoKinGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_RiekiJunbiKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_RiekiJunbiKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_ShihonJouyoKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_ShihonJouyoKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_ShihonJouyoKinGoukei() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_ShihonJouyoKinGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_ShihonJunbiKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_ShihonJunbiKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_ShihonKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_ShihonKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KabunushiShihon_ShinKabushikiMoushikomiSHoukoKin() As String
            Get
                Return ResourceManager.GetString("S02_KabunushiShihon_ShinKabushikiMoushikomiSHoukoKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_ChoukiShakunyuuKin() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_ChoukiShakunyuuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free01() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free01Label() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free02() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free02Label() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free03() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free03Label() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free04() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free04Label() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free05() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free05Label() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free06() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Free06Label() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_FuNoNoren() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_FuNoNoren", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_KurinobeZeikinFusai() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_KurinobeZeikinFusai", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_LeaseSaimu() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_LeaseSaimu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Shaseki() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Shaseki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiFusai_Sonota() As String
            Get
                Return ResourceManager.GetString("S02_KoteiFusai_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_GenlaShoukyakuRuikeiGaku() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_GenlaShoukyakuRuikeiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KensetuKarKanjou() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KensetuKarKanjou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KikaiGenkaShoukyakuRuikeiGaku() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KikaiGenkaShoukyakuRuikeiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KikaiUnpanGu() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KikaiUnpanGu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KikaiUnpanGuKei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KikaiUnpanGuKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KouguGenkaShoukyakuRuikeiGaku() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KouguGenkaShoukyakuRuikeiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KouguKigu() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KouguKigu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_KouguKiguKei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_KouguKiguKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_LeaseGenkashokyakuRuikeigaku() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_LeaseGenkashokyakuRuikeigaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_LeaseShisan() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_LeaseShisan", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_LeaseShisanKei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_LeaseShisanKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_Sonota() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_SonotaKei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_SonotaKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_TatemonoGenkaShoukyakuRuikeiGaku() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_TatemonoGenkaShoukyakuRuikeiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_TatemonoKouchikuButu() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_TatemonoKouchikuButu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_TatemonoKouchikuButuKei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_TatemonoKouchikuButuKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_Tochi() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_Tochi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KoteiShisan_YuukeiKoteiShisanKei() As String
            Get
                Return ResourceManager.GetString("S02_KoteiShisan_YuukeiKoteiShisanKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KurinobeShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_KurinobeShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KurinobeShisan_KabushikiKoufuKin() As String
            Get
                Return ResourceManager.GetString("S02_KurinobeShisan_KabushikiKoufuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KurinobeShisan_KaigyouHi() As String
            Get
                Return ResourceManager.GetString("S02_KurinobeShisan_KaigyouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KurinobeShisan_KaihatuHi() As String
            Get
                Return ResourceManager.GetString("S02_KurinobeShisan_KaihatuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KurinobeShisan_ShasaiHakkouHi() As String
            Get
                Return ResourceManager.GetString("S02_KurinobeShisan_ShasaiHakkouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_KurinobeShisan_SourituHi() As String
            Get
                Return ResourceManager.GetString("S02_KurinobeShisan_SourituHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Free01() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Free01Label() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Free02() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Free02Label() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Free03() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Free03Label() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_LeaseShisan() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_LeaseShisan", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Noren() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Noren", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_ShakuchiKen() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_ShakuchiKen", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_Sonota() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_MukeiKoteiShisan_TokkyoKen() As String
            Get
                Return ResourceManager.GetString("S02_MukeiKoteiShisan_TokkyoKen", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_AzukariKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_AzukariKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free01() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free01Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free02() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free02Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free03() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free03Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free04() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free04Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free05() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free05Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free06() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free06Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free07() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free07Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free08() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free08", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free08Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free08Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free09() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free09", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free09Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free09Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free10() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free10", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free10Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free10Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free11() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free11", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Free11Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Free11Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_KaikakeKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_KaikakeKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_KoujiMibaraiKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_KoujiMibaraiKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_KuriNobeZeikinFusai() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_KuriNobeZeikinFusai", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_LeaseSaimu() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_LeaseSaimu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_MaeUkeShuueki() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_MaeUkeShuueki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_MibaraiHiyou() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_MibaraiHiyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_MibaraiHoujinZei() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_MibaraiHoujinZei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_MibaraiKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_MibaraiKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_MibaraiShouhiZei() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_MibaraiShouhiZei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_MiseiKoujiUkeireKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_MiseiKoujiUkeireKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_ShiharaiTegata() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_ShiharaiTegata", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_Sonota() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouFusai_TankiKariireKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouFusai_TankiKariireKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free01() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free01Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free02() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free02Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free03() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free03Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free04() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free04Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free05() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free05Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free06() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free06Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free07() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free07Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free08() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free08", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free08Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free08Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free09() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free09", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free09Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free09Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free10() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free10", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free10Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free10Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free11() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free11", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Free11Label() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Free11Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_GenkinYokin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_GenkinYokin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_KanseiKoujiMishuunyuuKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_KanseiKoujiMishuunyuuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_KashidaoreHikiateKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_KashidaoreHikiateKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_KurinobeZeikinShisan() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_KurinobeZeikinShisan", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_MaeBaraiHiyou() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_MaeBaraiHiyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_MikanseiKoujiShishutuKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_MikanseiKoujiShishutuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_Sonota() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_TankiKashitukeKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_TankiKashitukeKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_UketoriTegata() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_UketoriTegata", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_UrikakeKin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_UrikakeKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_YuukaShouken() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_YuukaShouken", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_RyuudouShisan_ZairyouChozouHin() As String
            Get
                Return ResourceManager.GetString("S02_RyuudouShisan_ZairyouChozouHin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ShinKabuYoyakuKen() As String
            Get
                Return ResourceManager.GetString("S02_ShinKabuYoyakuKen", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ShisanGoukei() As String
            Get
                Return ResourceManager.GetString("S02_ShisanGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_ChoukiKashitukeKin() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_ChoukiKashitukeKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_ChoukiMaebaraiHiyou() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_ChoukiMaebaraiHiyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free01() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free01Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free02() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free02Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free03() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free03Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free04() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free04Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free05() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free05Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free06() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free06Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free07() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Free07Label() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_HasanSaiken() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_HasanSaiken", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_KankeiGaishaKabushikin() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_KankeiGaishaKabushikin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_KashidaoreHikiateKin() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_KashidaoreHikiateKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_KurinobeZeikinShisan() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_KurinobeZeikinShisan", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_Sonota() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S02_ToushiSonotaShisan_ToushiYuukaShouken() As String
            Get
                Return ResourceManager.GetString("S02_ToushiSonotaShisan_ToushiYuukaShouken", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free01() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free01Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free02() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free02Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free03() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free03Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free04() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Free04Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_KashidaoreHikiateKinKuriireGaku() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_KashidaoreHikiateKinKuriireGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_KashidaoreSonshitu() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_KashidaoreSonshitu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_ShiharaiRisoku() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_ShiharaiRisoku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiHiyou_Sonota() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiHiyou_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free01() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free01Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free02() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free02Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free03() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free03Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free04() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Free04Label() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_Sonota() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouGaiShuueki_UketoriRisokuHaitouKin() As String
            Get
                Return ResourceManager.GetString("S03_EigyouGaiShuueki_UketoriRisokuHaitouKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_EigyouRieki() As String
            Get
                Return ResourceManager.GetString("S03_EigyouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_ChidaiYachin() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_ChidaiYachin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_ChousaKenkyuuHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_ChousaKenkyuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_DouryokuYousuiKounetuHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_DouryokuYousuiKounetuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free01() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free01Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free02() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free02Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free03() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free03Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free04() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free04Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free05() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free05Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free06() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free06Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free07() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Free07Label() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_FukuriKouseiHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_FukuriKouseiHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_GenkaShoukyakuHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_GenkaShoukyakuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_HokenRyou() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_HokenRyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_HouteiFukuriHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_HouteiFukuriHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_JimuYouhinHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_JimuYouhinHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_JuugyouinKyuuryouTeate() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_JuugyouinKyuuryouTeate", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_KaihatuHiShoukyaku() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_KaihatuHiShoukyaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_KashiDaoreHikiateKinKuriireGaku() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_KashiDaoreHikiateKinKuriireGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_KashiDaoreSonshitu() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_KashiDaoreSonshitu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_KifuKin() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_KifuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_KoukokuSendenHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_KoukokuSendenHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_KousaiHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_KousaiHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_ShuuzenIjihi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_ShuuzenIjihi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_SozeiKouka() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_SozeiKouka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_TaishokuKin() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_TaishokuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_TuushinKoutuuHi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_TuushinKoutuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_YakuinnHoushuu() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_YakuinnHoushuu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_HanbaiIppanKanriHi_Zappi() As String
            Get
                Return ResourceManager.GetString("S03_HanbaiIppanKanriHi_Zappi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_GaichuuHi() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_GaichuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_Keihi() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_Keihi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_RoumuHi() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_RoumuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_UchiJinkenHi() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_UchiJinkenHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_UchiRoumuGaichuuHi() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_UchiRoumuGaichuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KanseiKoujiGenka_ZairyouHi() As String
            Get
                Return ResourceManager.GetString("S03_KanseiKoujiGenka_ZairyouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KeieiRieki() As String
            Get
                Return ResourceManager.GetString("S03_KeieiRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KengyouJigyouUriageGenka_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_KengyouJigyouUriageGenka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KengyouJigyouUriageGenka_Kei() As String
            Get
                Return ResourceManager.GetString("S03_KengyouJigyouUriageGenka_Kei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KengyouJigyouUriageGenka_KimatuTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S03_KengyouJigyouUriageGenka_KimatuTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KengyouJigyouUriageGenka_SeihinSeizouGenka() As String
            Get
                Return ResourceManager.GetString("S03_KengyouJigyouUriageGenka_SeihinSeizouGenka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KengyouJigyouUriageGenka_ShiireDaka() As String
            Get
                Return ResourceManager.GetString("S03_KengyouJigyouUriageGenka_ShiireDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_KengyouJigyouUriageGenka_TanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S03_KengyouJigyouUriageGenka_TanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_GaichuuKakouHi() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_GaichuuKakouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_Kei() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_Kei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_Keihi() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_Keihi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_KimatuShikakeHinTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_KimatuShikakeHinTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_RoumuHi() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_RoumuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_ShikakeHinTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_ShikakeHinTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_Shoukei() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_Shoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_SeizouSeihinGenka_ZairyouHi() As String
            Get
                Return ResourceManager.GetString("S03_SeizouSeihinGenka_ZairyouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free01() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free01Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free02() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free02Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free03() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free03Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free04() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Free04Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_Sonota() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuRieki_ZenkiSonekiShuuseiEki() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuRieki_ZenkiSonekiShuuseiEki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free01() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free01Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free02() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free02Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free03() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free03Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free04() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Free04Label() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_HoujinZeiJuuminZeiJigyouZei() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_HoujinZeiJuuminZeiJigyouZei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_HoujinZeiJuuminZeiJigyouZeiGoukei() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_HoujinZeiJuuminZeiJigyouZeiGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_HoujinZeiTouChouseiGaku() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_HoujinZeiTouChouseiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_Sonota() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_ZeibikiMaeToukiJunRieki() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_ZeibikiMaeToukiJunRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_TokubetuSonshitu_ZenkiSonekiShuuseiZon() As String
            Get
                Return ResourceManager.GetString("S03_TokubetuSonshitu_ZenkiSonekiShuuseiZon", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_ToukiJunRieki() As String
            Get
                Return ResourceManager.GetString("S03_ToukiJunRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageDaka_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_UriageDaka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageDaka_KanseiKoujiDaka() As String
            Get
                Return ResourceManager.GetString("S03_UriageDaka_KanseiKoujiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageDaka_KengyouJigyouUriageDaka() As String
            Get
                Return ResourceManager.GetString("S03_UriageDaka_KengyouJigyouUriageDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageGenka_Goukei() As String
            Get
                Return ResourceManager.GetString("S03_UriageGenka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageGenka_KanseiKoujiGenka() As String
            Get
                Return ResourceManager.GetString("S03_UriageGenka_KanseiKoujiGenka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageGenka_KengyouJigyouUriageGenka() As String
            Get
                Return ResourceManager.GetString("S03_UriageGenka_KengyouJigyouUriageGenka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageSouRieki() As String
            Get
                Return ResourceManager.GetString("S03_UriageSouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageSouRieki_KanseiKoujiSouRieki() As String
            Get
                Return ResourceManager.GetString("S03_UriageSouRieki_KanseiKoujiSouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S03_UriageSouRieki_KengyouJigyouSouRieki() As String
            Get
                Return ResourceManager.GetString("S03_UriageSouRieki_KengyouJigyouSouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_Free01Label() As String
            Get
                Return ResourceManager.GetString("S04_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_Free02Label() As String
            Get
                Return ResourceManager.GetString("S04_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_FreeHead01Label() As String
            Get
                Return ResourceManager.GetString("S04_FreeHead01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_FreeHead02Label() As String
            Get
                Return ResourceManager.GetString("S04_FreeHead02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_HyoukaKansanSagakuTouGoukei_KabunushiShihonIgaiToukiHendou() As String
            Get
                Return ResourceManager.GetString("S04_HyoukaKansanSagakuTouGoukei_KabunushiShihonIgaiToukiHendou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_HyoukaKansanSagakuTouGoukei_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_HyoukaKansanSagakuTouGoukei_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_HyoukaKansanSagakuTouGoukei_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_HyoukaKansanSagakuTouGoukei_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_HyoukaKansanSagakuTouGoukei_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_HyoukaKansanSagakuTouGoukei_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushiki_Free01() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushiki_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushiki_Free02() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushiki_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushiki_JikoKabushikiShobun() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushiki_JikoKabushikiShobun", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushiki_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushiki_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushiki_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushiki_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushiki_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushiki_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushikiMoushikomiShoukoKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushikiMoushikomiShoukoKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushikiMoushikomiShoukoKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushikiMoushikomiShoukoKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushikiMoushikomiShoukoKin_JikoKabushikiShobun() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushikiMoushikomiShoukoKin_JikoKabushikiShobun", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushikiMoushikomiShoukoKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushikiMoushikomiShoukoKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushikiMoushikomiShoukoKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushikiMoushikomiShoukoKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JikoKabushikiMoushikomiShoukoKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JikoKabushikiMoushikomiShoukoKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunbiKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_JunbiKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunbiKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_JunbiKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunbiKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_JunbiKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunbiKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JunbiKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunbiKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JunbiKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_Free01() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_Free02() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_JikoKabushikiShobun() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_JikoKabushikiShobun", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_JouyoKinHaitou() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_JouyoKinHaitou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_KabunushiShihonIgaiToukiHendou() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_KabunushiShihonIgaiToukiHendou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_ShinKabuHakkou() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_ShinKabuHakkou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_ToukiJunRieki() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_ToukiJunRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_JunShisanGoukei_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_JunShisanGoukei_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_Free01() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_Free02() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_JikoKabushikiShobun() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_JikoKabushikiShobun", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_JouyoKinHaitou() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_JouyoKinHaitou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_ShinKabuHakkou() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_ShinKabuHakkou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_ToukiJunRieki() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_ToukiJunRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KabushikiShihonGoukei_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_KabushikiShihonGoukei_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_JouyoKinHaitou() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_JouyoKinHaitou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_ToukiJunRieki() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_ToukiJunRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurikoshiRiekiJouyoKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_KurikoshiRiekiJouyoKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurinobeHeadgeSoneki_KabunushiShihonIgaiToukiHendou() As String
            Get
                Return ResourceManager.GetString("S04_KurinobeHeadgeSoneki_KabunushiShihonIgaiToukiHendou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurinobeHeadgeSoneki_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_KurinobeHeadgeSoneki_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurinobeHeadgeSoneki_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_KurinobeHeadgeSoneki_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_KurinobeHeadgeSoneki_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_KurinobeHeadgeSoneki_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_Free01() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_Free02() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_JouyoKinHaitou() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_JouyoKinHaitou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_ToukiJunRieki() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_ToukiJunRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJouyoKinGoukei_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJouyoKinGoukei_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJunbiKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJunbiKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJunbiKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJunbiKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJunbiKin_JouyoKinHaitou() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJunbiKin_JouyoKinHaitou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJunbiKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJunbiKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJunbiKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJunbiKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_RiekiJunbiKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_RiekiJunbiKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJouyoKinGoukei_Free01() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJouyoKinGoukei_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJouyoKinGoukei_Free02() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJouyoKinGoukei_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJouyoKinGoukei_ShinKabuHakkou() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJouyoKinGoukei_ShinKabuHakkou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJouyoKinGoukei_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJouyoKinGoukei_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJouyoKinGoukei_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJouyoKinGoukei_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJouyoKinGoukei_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJouyoKinGoukei_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJunbiKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJunbiKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJunbiKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJunbiKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJunbiKin_ShinKabuHakkou() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJunbiKin_ShinKabuHakkou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJunbiKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJunbiKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJunbiKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJunbiKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonJunbiKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShihonJunbiKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_ShihonKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_ShihonKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonKin_ShinKabuHakkou() As String
            Get
                Return ResourceManager.GetString("S04_ShihonKin_ShinKabuHakkou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_ShihonKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShihonKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShihonKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShihonKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabushikiMoushikomiShoukoKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabushikiMoushikomiShoukoKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabushikiMoushikomiShoukoKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabushikiMoushikomiShoukoKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabushikiMoushikomiShoukoKin_ShinKabuHakkou() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabushikiMoushikomiShoukoKin_ShinKabuHakkou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabushikiMoushikomiShoukoKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabushikiMoushikomiShoukoKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabushikiMoushikomiShoukoKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabushikiMoushikomiShoukoKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabushikiMoushikomiShoukoKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabushikiMoushikomiShoukoKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabuYoyakuKen_KabunushiShihonIgaiToukiHendou() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabuYoyakuKen_KabunushiShihonIgaiToukiHendou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabuYoyakuKen_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabuYoyakuKen_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabuYoyakuKen_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabuYoyakuKen_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_ShinKabuYoyakuKen_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_ShinKabuYoyakuKen_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaShihonJouyoKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_SonotaShihonJouyoKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaShihonJouyoKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_SonotaShihonJouyoKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaShihonJouyoKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_SonotaShihonJouyoKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaShihonJouyoKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_SonotaShihonJouyoKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaShihonJouyoKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_SonotaShihonJouyoKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaYuukaShoukenHyoukaSagakuKin_KabunushiShihonIgaiToukiHendou() As String
            Get
                Return ResourceManager.GetString("S04_SonotaYuukaShoukenHyoukaSagakuKin_KabunushiShihonIgaiToukiHendou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaYuukaShoukenHyoukaSagakuKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_SonotaYuukaShoukenHyoukaSagakuKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaYuukaShoukenHyoukaSagakuKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_SonotaYuukaShoukenHyoukaSagakuKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_SonotaYuukaShoukenHyoukaSagakuKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_SonotaYuukaShoukenHyoukaSagakuKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TochiSaihyoukaSagakuKin_KabunushiShihonIgaiToukiHendou() As String
            Get
                Return ResourceManager.GetString("S04_TochiSaihyoukaSagakuKin_KabunushiShihonIgaiToukiHendou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TochiSaihyoukaSagakuKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_TochiSaihyoukaSagakuKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TochiSaihyoukaSagakuKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_TochiSaihyoukaSagakuKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TochiSaihyoukaSagakuKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_TochiSaihyoukaSagakuKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TumitateKin_Free01() As String
            Get
                Return ResourceManager.GetString("S04_TumitateKin_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TumitateKin_Free02() As String
            Get
                Return ResourceManager.GetString("S04_TumitateKin_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TumitateKin_ToukiHendouGakuGoukei() As String
            Get
                Return ResourceManager.GetString("S04_TumitateKin_ToukiHendouGakuGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TumitateKin_ToukimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_TumitateKin_ToukimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S04_TumitateKin_ZenkimatuZandaka() As String
            Get
                Return ResourceManager.GetString("S04_TumitateKin_ZenkimatuZandaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Chuuijikou01() As String
            Get
                Return ResourceManager.GetString("S05_Chuuijikou01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Chuuijikou02() As String
            Get
                Return ResourceManager.GetString("S05_Chuuijikou02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_IppanTokutei() As String
            Get
                Return ResourceManager.GetString("S05_Current_IppanTokutei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_KyokaBangou() As String
            Get
                Return ResourceManager.GetString("S05_Current_KyokaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_KyokaNendo() As String
            Get
                Return ResourceManager.GetString("S05_Current_KyokaNendo", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_KyokaYMD() As String
            Get
                Return ResourceManager.GetString("S05_Current_KyokaYMD", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_ShinsaTaishouJigyouNendoJi() As String
            Get
                Return ResourceManager.GetString("S05_Current_ShinsaTaishouJigyouNendoJi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_ShinsaTaishouJigyouNendoShi() As String
            Get
                Return ResourceManager.GetString("S05_Current_ShinsaTaishouJigyouNendoShi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_ShinseijiDaijinChijiCode() As String
            Get
                Return ResourceManager.GetString("S05_Current_ShinseijiDaijinChijiCode", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_ShoriKubun01() As String
            Get
                Return ResourceManager.GetString("S05_Current_ShoriKubun01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Current_ShoriKubun02() As String
            Get
                Return ResourceManager.GetString("S05_Current_ShoriKubun02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_DairiNi01() As String
            Get
                Return ResourceManager.GetString("S05_DairiNi01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_DairiNi02() As String
            Get
                Return ResourceManager.GetString("S05_DairiNi02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_DauhyouSha() As String
            Get
                Return ResourceManager.GetString("S05_DauhyouSha", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_DauhyouShaKana() As String
            Get
                Return ResourceManager.GetString("S05_DauhyouShaKana", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_EigyouSho_DenwaBangou() As String
            Get
                Return ResourceManager.GetString("S05_EigyouSho_DenwaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_EigyouSho_ShozaiChi() As String
            Get
                Return ResourceManager.GetString("S05_EigyouSho_ShozaiChi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_EigyouSho_YuubinBangou() As String
            Get
                Return ResourceManager.GetString("S05_EigyouSho_YuubinBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_EigyouShoShozaichiShiKuChouSonCode() As String
            Get
                Return ResourceManager.GetString("S05_EigyouShoShozaichiShiKuChouSonCode", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_KinyuuBi() As String
            Get
                Return ResourceManager.GetString("S05_KinyuuBi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_MorePrevious_ShinsaTaishouJigyouNendoJi() As String
            Get
                Return ResourceManager.GetString("S05_MorePrevious_ShinsaTaishouJigyouNendoJi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_MorePrevious_ShinsaTaishouJigyouNendoShi() As String
            Get
                Return ResourceManager.GetString("S05_MorePrevious_ShinsaTaishouJigyouNendoShi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_MorePrevious_ShoriKubun01() As String
            Get
                Return ResourceManager.GetString("S05_MorePrevious_ShoriKubun01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_MorePrevious_ShoriKubun02() As String
            Get
                Return ResourceManager.GetString("S05_MorePrevious_ShoriKubun02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_IppanTokutei() As String
            Get
                Return ResourceManager.GetString("S05_Previous_IppanTokutei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_KyokaBangou() As String
            Get
                Return ResourceManager.GetString("S05_Previous_KyokaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_KyokaNendo() As String
            Get
                Return ResourceManager.GetString("S05_Previous_KyokaNendo", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_KyokaYMD() As String
            Get
                Return ResourceManager.GetString("S05_Previous_KyokaYMD", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_ShinsaTaishouJigyouNendoJi() As String
            Get
                Return ResourceManager.GetString("S05_Previous_ShinsaTaishouJigyouNendoJi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_ShinsaTaishouJigyouNendoShi() As String
            Get
                Return ResourceManager.GetString("S05_Previous_ShinsaTaishouJigyouNendoShi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_ShinseijiDaijinChijiCode() As String
            Get
                Return ResourceManager.GetString("S05_Previous_ShinseijiDaijinChijiCode", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_ShoriKubun01() As String
            Get
                Return ResourceManager.GetString("S05_Previous_ShoriKubun01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Previous_ShoriKubun02() As String
            Get
                Return ResourceManager.GetString("S05_Previous_ShoriKubun02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_RenrakusakiDenwaBangou() As String
            Get
                Return ResourceManager.GetString("S05_RenrakusakiDenwaBangou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_RenrakusakiFax() As String
            Get
                Return ResourceManager.GetString("S05_RenrakusakiFax", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_RenrakusakiShimei() As String
            Get
                Return ResourceManager.GetString("S05_RenrakusakiShimei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_RenrakusakiShozoku() As String
            Get
                Return ResourceManager.GetString("S05_RenrakusakiShozoku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShinsaKijyunBi() As String
            Get
                Return ResourceManager.GetString("S05_ShinsaKijyunBi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShinseiSha01() As String
            Get
                Return ResourceManager.GetString("S05_ShinseiSha01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShinseiSha02() As String
            Get
                Return ResourceManager.GetString("S05_ShinseiSha02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShinseiSha03() As String
            Get
                Return ResourceManager.GetString("S05_ShinseiSha03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShinseiYMD() As String
            Get
                Return ResourceManager.GetString("S05_ShinseiYMD", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Shougou() As String
            Get
                Return ResourceManager.GetString("S05_Shougou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShougouKana() As String
            Get
                Return ResourceManager.GetString("S05_ShougouKana", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ShouhiZeiKaikeiShoriHou() As String
            Get
                Return ResourceManager.GetString("S05_ShouhiZeiKaikeiShoriHou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_Sonota() As String
            Get
                Return ResourceManager.GetString("S05_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ToukiGenkaShoukyakuJisshiGaku() As String
            Get
                Return ResourceManager.GetString("S05_ToukiGenkaShoukyakuJisshiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ZenkaiShinseiUmu() As String
            Get
                Return ResourceManager.GetString("S05_ZenkaiShinseiUmu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ZenkiGenkaShoukyakuJisshiGaku() As String
            Get
                Return ResourceManager.GetString("S05_ZenkiGenkaShoukyakuJisshiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S05_ZenZenKiGenkaShoukyakuJisshiGaku() As String
            Get
                Return ResourceManager.GetString("S05_ZenZenKiGenkaShoukyakuJisshiGaku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free01() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free02() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free03() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free04() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_ShiharaiRisoku() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_ShiharaiRisoku", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiHiyou_Sonota() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiHiyou_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free01() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free02() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free03() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free04() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_Sonota() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouGaiShuueki_UketoriRisokuHaitouKin() As String
            Get
                Return ResourceManager.GetString("S06_EigyouGaiShuueki_UketoriRisokuHaitouKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_EigyouRiekiSonshitu() As String
            Get
                Return ResourceManager.GetString("S06_EigyouRiekiSonshitu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_FusaiGoukei() As String
            Get
                Return ResourceManager.GetString("S06_FusaiGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_FusaiJunShisanGoukei() As String
            Get
                Return ResourceManager.GetString("S06_FusaiJunShisanGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_ChidaiYachin() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_ChidaiYachin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_DouryokuYousuiKounetuHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_DouryokuYousuiKounetuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free01() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free02() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free03() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free04() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free05() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free05Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free06() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free06Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free07() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Free07Label() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_FukuriKouseiHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_FukuriKouseiHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_GenkaShoukyakuHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_GenkaShoukyakuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_HokenRyou() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_HokenRyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_HouteiFukuriHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_HouteiFukuriHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_IjiShuuzenHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_IjiShuuzenHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_JimuyouhinHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_JimuyouhinHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_JuugyouinKyuuryouTeate() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_JuugyouinKyuuryouTeate", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_KifuKin() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_KifuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_KoukokuSendenHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_KoukokuSendenHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Kousaihi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Kousaihi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_SozeiKouka() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_SozeiKouka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_TaishokuKin() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_TaishokuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_TuushinKoutuuHi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_TuushinKoutuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_HanbaiIppanKanriHi_Zappi() As String
            Get
                Return ResourceManager.GetString("S06_HanbaiIppanKanriHi_Zappi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_JigyounushiRiekiSonshitu() As String
            Get
                Return ResourceManager.GetString("S06_JigyounushiRiekiSonshitu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_JunShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_JunShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_JunShisan_JigyounushiRieki() As String
            Get
                Return ResourceManager.GetString("S06_JunShisan_JigyounushiRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_JunShisan_JugyounushiKariKanjou() As String
            Get
                Return ResourceManager.GetString("S06_JunShisan_JugyounushiKariKanjou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_JunShisan_JugyounushiKashKanjou() As String
            Get
                Return ResourceManager.GetString("S06_JunShisan_JugyounushiKashKanjou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_JunShisan_KishuShihonKin() As String
            Get
                Return ResourceManager.GetString("S06_JunShisan_KishuShihonKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_GaichuuHi() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_GaichuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_Keihi() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_Keihi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_KengyouJigyouUriageGenka() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_KengyouJigyouUriageGenka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_RoumuHi() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_RoumuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_UchiRoumuGaichuuHi() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_UchiRoumuGaichuuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_UriageGenkaKei() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_UriageGenkaKei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KanseiKoujiGenka_ZairyouHi() As String
            Get
                Return ResourceManager.GetString("S06_KanseiKoujiGenka_ZairyouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KengyouJigyouUriageGenka_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_KengyouJigyouUriageGenka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KengyouJigyouUriageGenka_kei() As String
            Get
                Return ResourceManager.GetString("S06_KengyouJigyouUriageGenka_kei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KengyouJigyouUriageGenka_KimatuShouhinTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S06_KengyouJigyouUriageGenka_KimatuShouhinTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KengyouJigyouUriageGenka_ShukiShouhinTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S06_KengyouJigyouUriageGenka_ShukiShouhinTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KengyouJigyouUriageGenka_ToukiSeihinSeizouGenka() As String
            Get
                Return ResourceManager.GetString("S06_KengyouJigyouUriageGenka_ToukiSeihinSeizouGenka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KengyouJigyouUriageGenka_ToukiShouhinShiireDaka() As String
            Get
                Return ResourceManager.GetString("S06_KengyouJigyouUriageGenka_ToukiShouhinShiireDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_ChoukiKariireKin() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_ChoukiKariireKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free01() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free02() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free03() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free04() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free05() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Free05Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiFusai_Sonota() As String
            Get
                Return ResourceManager.GetString("S06_KoteiFusai_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free01() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free02() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free03() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free04() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free05() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Free05Label() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_HasanSaikenKouseiSaiken() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_HasanSaikenKouseiSaiken", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_KensetuKariKanjou() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_KensetuKariKanjou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_KikaiUnpangu() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_KikaiUnpangu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_KouguKiguBihin() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_KouguKiguBihin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Sonota() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_TatemonoKouchikuButu() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_TatemonoKouchikuButu", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_KoteiShisan_Tochi() As String
            Get
                Return ResourceManager.GetString("S06_KoteiShisan_Tochi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_AzukariKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_AzukariKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free01() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free02() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free03() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free04() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free05() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free05Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free06() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free06Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free07() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free07Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free08() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free08", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free08Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free08Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free09() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free09", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free09Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free09Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free10() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free10", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Free10Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Free10Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_HikiateKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_HikiateKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_HikiateKinLabel() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_HikiateKinLabel", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_KaikakeKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_KaikakeKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_KoujiMibaraiKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_KoujiMibaraiKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_MibaraiHiyou() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_MibaraiHiyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_MibaraiKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_MibaraiKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_MibaraiShouhiZei() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_MibaraiShouhiZei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_MiseiKoujiUkeireKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_MiseiKoujiUkeireKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_ShiharaiTegata() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_ShiharaiTegata", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_Sonota() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouFusai_TankiKariireKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouFusai_TankiKariireKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free01() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free01Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free01Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free02() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free02", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free02Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free02Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free03() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free03", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free03Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free03Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free04() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free04", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free04Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free04Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free05() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free05", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free05Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free05Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free06() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free06Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free06Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free07() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free07Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free07Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free08() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free08", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free08Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free08Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free09() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free09", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free09Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free09Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free10() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free10", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free10Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free10Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free11() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free11", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Free11Label() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Free11Label", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_GenkinYokin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_GenkinYokin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_KanseiKoujiMishuunyuuKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_KanseiKoujiMishuunyuuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_KashidaoreHikiateKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_KashidaoreHikiateKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_MiseiKoujiShishutuKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_MiseiKoujiShishutuKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_Sonota() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_Sonota", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_UketoriTegata() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_UketoriTegata", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_UrikakeKin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_UrikakeKin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_YuukaShouken() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_YuukaShouken", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_RyuudouShisan_ZairyouChozouHin() As String
            Get
                Return ResourceManager.GetString("S06_RyuudouShisan_ZairyouChozouHin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ShisanGoukei() As String
            Get
                Return ResourceManager.GetString("S06_ShisanGoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_Kei() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_Kei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_Keihi() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_Keihi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_KimatuShikakeHinTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_KimatuShikakeHinTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_KishuShikakeHinTanaoroshiDaka() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_KishuShikakeHinTanaoroshiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_RomuHi() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_RomuHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_Shoukei() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_Shoukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_UchiGaichuuKakouHi() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_UchiGaichuuKakouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_ToukiSeizouSeihinGenkaUchiwake_ZairyouHi() As String
            Get
                Return ResourceManager.GetString("S06_ToukiSeizouSeihinGenkaUchiwake_ZairyouHi", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_UriageDaka_Goukei() As String
            Get
                Return ResourceManager.GetString("S06_UriageDaka_Goukei", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_UriageDaka_KanseiKoujiDaka() As String
            Get
                Return ResourceManager.GetString("S06_UriageDaka_KanseiKoujiDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_UriageDaka_KengyouJigyouUriageDaka() As String
            Get
                Return ResourceManager.GetString("S06_UriageDaka_KengyouJigyouUriageDaka", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_UriageSouRieki() As String
            Get
                Return ResourceManager.GetString("S06_UriageSouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_UriageSourieki_KanseiKoujiSouRieki() As String
            Get
                Return ResourceManager.GetString("S06_UriageSourieki_KanseiKoujiSouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S06_UriageSourieki_KengyouJigyouSouRieki() As String
            Get
                Return ResourceManager.GetString("S06_UriageSourieki_KengyouJigyouSouRieki", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_01() As String
            Get
                Return ResourceManager.GetString("S07_01", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_02_1() As String
            Get
                Return ResourceManager.GetString("S07_02_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_02_2() As String
            Get
                Return ResourceManager.GetString("S07_02_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_02_3() As String
            Get
                Return ResourceManager.GetString("S07_02_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_02_4() As String
            Get
                Return ResourceManager.GetString("S07_02_4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_02_5() As String
            Get
                Return ResourceManager.GetString("S07_02_5", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_02_6() As String
            Get
                Return ResourceManager.GetString("S07_02_6", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_1_1() As String
            Get
                Return ResourceManager.GetString("S07_03_1_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_1_2() As String
            Get
                Return ResourceManager.GetString("S07_03_1_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_2() As String
            Get
                Return ResourceManager.GetString("S07_03_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_3() As String
            Get
                Return ResourceManager.GetString("S07_03_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_4() As String
            Get
                Return ResourceManager.GetString("S07_03_4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_5() As String
            Get
                Return ResourceManager.GetString("S07_03_5", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_03_6() As String
            Get
                Return ResourceManager.GetString("S07_03_6", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_04_1() As String
            Get
                Return ResourceManager.GetString("S07_04_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_04_2() As String
            Get
                Return ResourceManager.GetString("S07_04_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_04_3() As String
            Get
                Return ResourceManager.GetString("S07_04_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_04_4() As String
            Get
                Return ResourceManager.GetString("S07_04_4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_04_5() As String
            Get
                Return ResourceManager.GetString("S07_04_5", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_04_6() As String
            Get
                Return ResourceManager.GetString("S07_04_6", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_05_1() As String
            Get
                Return ResourceManager.GetString("S07_05_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_05_2() As String
            Get
                Return ResourceManager.GetString("S07_05_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_05_3() As String
            Get
                Return ResourceManager.GetString("S07_05_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_05_4() As String
            Get
                Return ResourceManager.GetString("S07_05_4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_06() As String
            Get
                Return ResourceManager.GetString("S07_06", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_07() As String
            Get
                Return ResourceManager.GetString("S07_07", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_08_1() As String
            Get
                Return ResourceManager.GetString("S07_08_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_08_2() As String
            Get
                Return ResourceManager.GetString("S07_08_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_09_1() As String
            Get
                Return ResourceManager.GetString("S07_09_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_09_2() As String
            Get
                Return ResourceManager.GetString("S07_09_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_0_1() As String
            Get
                Return ResourceManager.GetString("S07_10_0_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_0_2() As String
            Get
                Return ResourceManager.GetString("S07_10_0_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_0_3() As String
            Get
                Return ResourceManager.GetString("S07_10_0_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_0_4() As String
            Get
                Return ResourceManager.GetString("S07_10_0_4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_0_5() As String
            Get
                Return ResourceManager.GetString("S07_10_0_5", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_0_6() As String
            Get
                Return ResourceManager.GetString("S07_10_0_6", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_1() As String
            Get
                Return ResourceManager.GetString("S07_10_1_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_2() As String
            Get
                Return ResourceManager.GetString("S07_10_1_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_3() As String
            Get
                Return ResourceManager.GetString("S07_10_1_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_4() As String
            Get
                Return ResourceManager.GetString("S07_10_1_4", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_5() As String
            Get
                Return ResourceManager.GetString("S07_10_1_5", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_6() As String
            Get
                Return ResourceManager.GetString("S07_10_1_6", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_7() As String
            Get
                Return ResourceManager.GetString("S07_10_1_7", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_1_8() As String
            Get
                Return ResourceManager.GetString("S07_10_1_8", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_2() As String
            Get
                Return ResourceManager.GetString("S07_10_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_10_3() As String
            Get
                Return ResourceManager.GetString("S07_10_3", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_11_1() As String
            Get
                Return ResourceManager.GetString("S07_11_1", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_11_2() As String
            Get
                Return ResourceManager.GetString("S07_11_2", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_12() As String
            Get
                Return ResourceManager.GetString("S07_12", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_13() As String
            Get
                Return ResourceManager.GetString("S07_13", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_14() As String
            Get
                Return ResourceManager.GetString("S07_14", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_20301() As String
            Get
                Return ResourceManager.GetString("S07_20301", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_20401() As String
            Get
                Return ResourceManager.GetString("S07_20401", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_20501() As String
            Get
                Return ResourceManager.GetString("S07_20501", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property S07_20601() As String
            Get
                Return ResourceManager.GetString("S07_20601", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName01_KeieiJoukyouBunsekiShinseiSho_Houjin() As String
            Get
                Return ResourceManager.GetString("SheetName01_KeieiJoukyouBunsekiShinseiSho_Houjin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName02_TaishakuTaishouHyou() As String
            Get
                Return ResourceManager.GetString("SheetName02_TaishakuTaishouHyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName03_SonekiKeisanSho() As String
            Get
                Return ResourceManager.GetString("SheetName03_SonekiKeisanSho", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName04_KabunushiShihonTouHendouKeisanSho() As String
            Get
                Return ResourceManager.GetString("SheetName04_KabunushiShihonTouHendouKeisanSho", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName05_KeieiJoukyouBunsekiShinseiSho_Kojin() As String
            Get
                Return ResourceManager.GetString("SheetName05_KeieiJoukyouBunsekiShinseiSho_Kojin", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName06_ZaimuShoHyou() As String
            Get
                Return ResourceManager.GetString("SheetName06_ZaimuShoHyou", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetName07_Tyukihyo() As String
            Get
                Return ResourceManager.GetString("SheetName07_Tyukihyo", resourceCulture)
            End Get
        End Property
        
        Public ReadOnly Property SheetNameHajimeni() As String
            Get
                Return ResourceManager.GetString("SheetNameHajimeni", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
