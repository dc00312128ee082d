' Keeps the table of supported shopping sites in DataSite, each entry holding URL patterns, a
' domain, affiliate settings and capability flags, and uses it to map a URL to a site index and to
' scrape product data from a downloaded page. Site_Init must run before any lookup, because
' SiteCheck, SiteCheckDomain and every SiteGet_ helper index DataSite and branch on each entry's
' Name string; Site_RemoveForEXT may then prune entries, which shifts the index of every later
' entry. Site_GetSpecification is the main path: it resolves the index with SiteCheck, downloads
' the page with a method picked per site, re-decodes it by its declared charset, runs the per-site
' extractors for name, code, stock, price, choices and sale times, and writes the result into the
' Access.DataAmzn slot it was given. The helpers at the end normalize product links and build
' affiliate links for the Provider each entry names.
Imports System.Text.RegularExpressions
Imports TalveBex.Order

Module Site
    '定数宣言
    Public Const MAX_SITE_RETRY = 5  'リトライ最大回数
    ''' <summary>
    ''' Passed to MyCom.WaitTime after every attempt that does not leave the retry loop, the last
    ''' attempt included.
    ''' </summary>
    Public Const RETRY_INTERVAL = 1000  'リトライ間隔（ms）
    ''' <summary>
    ''' Initialize copies this into RapidInterval, but the same value 10 is also used as a plain
    ''' number elsewhere: as a pointer step in SiteGet_Choice and SiteGet_TimeSale and as the token
    ''' length Amazon_GetASIN looks for, so changing it changes all of those.
    ''' </summary>
    Public Const LEAST_INTERVAL_SECOND = 10   '最低でもあける秒数

    ' Access.DataAmzn の使い道ごとのスロット番号
    Public Const OPT_HUMAN As Integer = Access.SLOT.PICK   '画面で見ている商品
    Public Const OPT_CHECK As Integer = Access.SLOT.REGS   'タスク登録・編集
    Public Const OPT_TEMP As Integer = Access.SLOT.TASK    '巡回

    ' セブンイレブンのURL
    Public Const URL_SEVEN_LOGIN As String = "https://www.omni7.jp/account/login/?sitecd=0000"
    Public Const URL_SEVEN_LOGOUT As String = "https://www.7netshopping.jp/secure.pl?l=https://www.7netshopping.jp/all/"
    'セブンネットショッピングのアフィリエイトID
    Public Const SEVEN_NS_AFFILIATE_ID As String = "SEVEN_AFFILIATE_ID"

    'Y!ショッピングのログアウトURL
    Public Const URL_LOGOUT_YAHOO_JAPAN As String = "http://login.yahoo.co.jp/config/login?.lg=jp&.intl=jp&logout=1"

    '楽天広告のアフィリエイトID
    Public Const RAKUTEN_AFFILIATE_ID As String = "RAKUTEN_AFFILIATE_ID"
    Public Const RAKUTEN_AFFILIATE_URL As String = "https://hb.afl.rakuten.co.jp/hgc/"

    'Value-Commerceの設定値
    Public Const VALUE_COMMERCE_ID As String = "VALUE_COMMERCE_SID"
    ''' <summary>
    ''' SiteGet_AffiliateURL appends an offer ID right after the open pid parameter, then
    ''' "&amp;vc_url=" and the encoded target URL, so this prefix must keep ending in "&amp;pid=".
    ''' </summary>
    Public Const URL_VC_HEADER As String = "https://ck.jp.ap.valuecommerce.com/servlet/referral?sid=" & VALUE_COMMERCE_ID & "&pid="

    'コンポーネント宣言
    '---サイト対応リスト

    Public Structure TYPE_SITE
        ''' <summary>
        ''' Site_GetSpecification and every SiteGet_ function choose their branch by comparing this
        ''' exact string, and SiteGet_Index looks entries up by it, so renaming an entry silently
        ''' sends it to the Case Else path.
        ''' </summary>
        Public Name As String  'サイト名
        Public Comment As String  'サイトのキャプション（メニューの下のコメント表示欄に表示する文言）
        Public Key As String    'データのキー　ビュー用
        ''' <summary>
        ''' In the table as built, the first eleven entries carry CONTROL_INDEX values equal to
        ''' their DataSite index, and the last two use NO.
        ''' </summary>
        Public ControlIndex As CONTROL_INDEX  'サイト操作番号
        ''' <summary>
        ''' SiteGet_PrimitiveURL and SiteGet_AffiliateURL choose the link format from this string;
        ''' an empty Provider falls through to returning the URL unchanged.
        ''' </summary>
        Public Provider As String       'アフィリエイトプロバイダ
        Public MerchantID As String    'アフィリエイト広告主ID
        ''' <summary>
        ''' Used as the pid of the referral link when Provider is バリューコマース; SiteGet_AffiliateURL
        ''' overrides it for some host prefixes of the オムニ７ entry.
        ''' </summary>
        Public OfferID As String        'オファーID
        ''' <summary>
        ''' Four slots, indices 0 to 3, matching the fixed loops in SiteCheck; an empty string marks
        ''' a slot as unused.
        ''' </summary>
        Public UrlRegularExpression() As String '商品詳細ページの正規表現
        ''' <summary>
        ''' Tested before the inclusion patterns; a match on any slot makes SiteCheck skip the whole
        ''' entry.
        ''' </summary>
        Public UrlRegularExclusion() As String '商品詳細ページの正規表現(除外用)
        ''' <summary>
        ''' SiteCheckDomain matches it as a substring of the URL, and SiteGet_AffiliateURL uses it
        ''' to rebuild product links.
        ''' </summary>
        Public Domain As String         'サイトのドメイン
        Public UrlOrderConfirm As String     '注文履歴照会用URL
        ''' <summary>
        ''' Entries with True are the ones Site_RemoveForEXT deletes.
        ''' </summary>
        Public SiteForExt As Boolean    '拡張サイト
        ''' <summary>
        ''' Only entries with True are downloaded and scraped by Site_GetSpecification, and
        ''' Shop_CheckCoveredSite returns False for the rest.
        ''' </summary>
        Public Covered As Boolean 'サポート対象サイト(Trueで価格とか在庫とかを対応）
        Public FlagSearch As Boolean 'サイト内検索の有無
        Public FlagAutoOrder As Boolean ' 自動購入ボタンの有無
        Public FlagPossibleQuantSet As Boolean '商品購入時に数量設定が可能か
        Public FlagPossibleTimesSet As Boolean '商品購入時に回数設定が可能か
        Public RapidInterval As Integer
        Public LastAccess As Date
        Public CntInMinute As Integer
        Public AccessSchedule() As Schedule.ACCESS_SCHEDULE
        ''' <summary>
        ''' Initialize sizes it to 1440 entries and sets each to 60.
        ''' </summary>
        Public LimitTable() As Integer
        ''' <summary>
        ''' Array fields of a Structure start as Nothing, so this must run on each new entry before
        ''' its pattern slots are written; Site_Init calls it right after each ReDim Preserve that
        ''' adds an entry. It also resets RapidInterval, and it leaves the other scalar fields and
        ''' the flags at their defaults.
        ''' </summary>
        Public Sub Initialize()
            ' ReDim with an upper bound of 3 gives indices 0 to 3, which the For i = 0 To 3 loops
            ' in SiteCheck rely on.
            ReDim Me.UrlRegularExpression(3)
            ReDim Me.UrlRegularExclusion(3)
            ReDim Me.AccessSchedule(4)
            ReDim Me.LimitTable(1439)
            For i As Integer = 0 To UBound(Me.LimitTable)
                Me.LimitTable(i) = 60
            Next i
            Me.RapidInterval = LEAST_INTERVAL_SECOND
        End Sub
    End Structure
    ''' <summary>
    ''' Filled by Site_Init. A position in this array is what Access.DataAmzn(...).SiteIndex stores,
    ''' so reordering or pruning entries after indices have been stored makes them point at
    ''' different sites.
    ''' </summary>
    Public DataSite() As TYPE_SITE  'サイトデータ

    ''' <summary>
    ''' NO is -1, and SEVEN through ASKUL run from 0 to 10 in the same order as the first eleven
    ''' entries added by Site_Init; MAX is 11.
    ''' </summary>
    Public Enum CONTROL_INDEX
        NO = -1
        SEVEN
        RAKUTEN_BOOKS
        RAKUTEN_ICHIBA
        RAKUTEN_BIC
        AMAZON
        BIC_CAMERA
        YODOBASHI_CAMERA
        SOFMAP
        YAHOO_SHOPPING
        LOHACO
        ASKUL
        MAX
    End Enum

    Public Enum SEVEN_POINT
        NOP = 0
        NANACO = 1
        ONLINE = 2
    End Enum

    ''' <summary>
    ''' Filled by Site_Init. Until then it is Nothing, UBound on it raises, and
    ''' SiteGet_PossibleOrder returns STOCK.UNKNOWN for the two sites that scan it through its error
    ''' handler.
    ''' </summary>
    Public RakutenOrderButton() As String

    'サイト関連処理
    '-----------------------------------------------------------------------------------------------------------------------------
    'サイトリストを初期化する
    Public Sub Site_Init()
        ' ReDim Preserve to bound 0 cuts the table back to one entry, so a repeated call rebuilds
        ' the same thirteen entries instead of appending them; Initialize then gives entry 0 fresh
        ' arrays.
        ReDim Preserve DataSite(0)
        DataSite(0).Initialize()
        ' Every block follows the same three steps: grow by one, Initialize the new last entry,
        ' then fill it through With on UBound, which is always the entry just added.
        With DataSite(UBound(DataSite))
            .Name = "オムニ７"
            .Comment = ""
            .Key = "Omni7"
            .ControlIndex = CONTROL_INDEX.SEVEN
            .Provider = "バリューコマース"
            .MerchantID = ""
            .OfferID = "886916272"
            ' s{0,1} accepts both http and https, and the unescaped dots match any character. A
            ' URL that matches pattern 1 also matches pattern 0, since the \w run followed by .*
            ' covers the hyphen and digits.
            .UrlRegularExpression(0) = "^https{0,1}://.*.omni7.jp/detail/\w{4,20}.*$"
            .UrlRegularExpression(1) = "^https{0,1}://.*.omni7.jp/detail/\w{4,20}-\d{4,20}.*$"
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "omni7.jp"
            .UrlOrderConfirm = "https://www.omni7.jp/order/OP_OSE0310_001_01.do"
            .SiteForExt = False
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = False
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "楽天ブックス"
            .Comment = ""
            .Key = "RakutenBooks"
            .ControlIndex = CONTROL_INDEX.RAKUTEN_BOOKS
            .Provider = "楽天アフィリエイト"
            .MerchantID = ""
            .OfferID = ""
            ' The optional "ts." prefix allows a second host form, and the item number must be 7
            ' or 8 digits. Pattern 2 accepts the short rb/<digits>/ form, which is what
            ' Rakuten_GetPrimitiveUrl produces from a rb/<segment>/item/<digits>/ path.
            .UrlRegularExpression(0) = "^https{0,1}://(ts.)?books.rakuten.co.jp/rb/.*/item/\d{7,8}/?$"
            .UrlRegularExpression(1) = "^https{0,1}://(ts.)?books.rakuten.co.jp/rb/.*/item/\d{7,8}/?\?.*$"
            .UrlRegularExpression(2) = "^https{0,1}://(ts.)?books.rakuten.co.jp/rb/\d{7,8}/$"
            .UrlRegularExpression(3) = ""
            .Domain = "books.rakuten.co.jp"
            .UrlOrderConfirm = "https://order.my.rakuten.co.jp/?fidomy=1&shop_id=213310"
            .SiteForExt = False
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "楽天市場"
            .Comment = ""
            .Key = "RakutenIchiba"
            .ControlIndex = CONTROL_INDEX.RAKUTEN_ICHIBA
            .Provider = "楽天アフィリエイト"
            .MerchantID = ""
            .OfferID = ""
            ' The item code at the end is at least two word characters or hyphens; the three
            ' patterns cover a bare path, a path with a fragment and a path with a query. This
            ' entry sets no exclusion slots, so they stay Nothing.
            .UrlRegularExpression(0) = "^https{0,1}://item.rakuten.co.jp/.*/(\w|-){2,}/?$"
            .UrlRegularExpression(1) = "^https{0,1}://item.rakuten.co.jp/.*/(\w|-){2,}/?#.*$"
            .UrlRegularExpression(2) = "^https{0,1}://item.rakuten.co.jp/.*/(\w|-){2,}/?\?.*$"
            .UrlRegularExpression(3) = ""
            .Domain = "item.rakuten.co.jp"
            .UrlOrderConfirm = "https://order.my.rakuten.co.jp/"
            .SiteForExt = False
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "楽天ビック"
            .Comment = ""
            .Key = "RakutenBic"
            .ControlIndex = CONTROL_INDEX.RAKUTEN_BIC
            .Provider = "楽天アフィリエイト"
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https{0,1}://biccamera.rakuten.co.jp/item/\d{7,13}/*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .Domain = "biccamera.rakuten.co.jp"
            .UrlOrderConfirm = "https://biccamera.rakuten.co.jp/mypage/list"
            .SiteForExt = False
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = False
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "amazon.co.jp"
            .Comment = ""
            .Key = "AmazonCoJp"
            .ControlIndex = CONTROL_INDEX.AMAZON
            .Provider = "バリューコマース"
            .MerchantID = ""
            .OfferID = "886727962"
            ' The four patterns accept dp or gp product paths, a slug before dp, a bare dp or gp
            ' path, and a broad form with any two path segments before a 10-character code.
            .UrlRegularExpression(0) = "^https{0,1}://www.amazon.co.jp/[dg]p/product/\w{10}/?.*$"
            .UrlRegularExpression(1) = "^https{0,1}://www.amazon.co.jp/.*/dp/\w{10}/?.*$"
            .UrlRegularExpression(2) = "^https{0,1}://www.amazon.co.jp/[dg]p/\w{10}/?.*$"
            .UrlRegularExpression(3) = "^https{0,1}://www.amazon.co.jp/.*/.*/\w{10}/?.*$"
            ' Needed because the broad pattern 3 would otherwise accept bestseller list pages that
            ' end in a 10-character segment; with this exclusion such a URL matches no entry and
            ' SiteCheck returns -1.
            .UrlRegularExclusion(0) = "^https{0,1}://www.amazon.co.jp/gp/bestsellers.*$"
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "amazon.co.jp"
            .UrlOrderConfirm = "https://www.amazon.co.jp/gp/css/homepage.html?ie=UTF8&ref_=topnav_ya"
            .SiteForExt = False
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "ビックカメラ"
            .Comment = ""
            .Key = "BicCamera"
            .ControlIndex = CONTROL_INDEX.BIC_CAMERA
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https://www.biccamera.com/bc/item/\w{7}/.*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "biccamera.com"
            .UrlOrderConfirm = "https://www.biccamera.com/bc/member/CMmOrderHistory.jsp"
            ' This entry and the five after it are marked SiteForExt, so Site_RemoveForEXT removes
            ' indices 5 to 10 of the table as built.
            .SiteForExt = True
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "ヨドバシカメラ"
            .Comment = ""
            .Key = "YodobashiCamera"
            .ControlIndex = CONTROL_INDEX.YODOBASHI_CAMERA
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https://www.yodobashi.com/product/\w{18}/?.*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "yodobashi.com"
            .UrlOrderConfirm = "https://order.yodobashi.com/yc/orderhistory/index.html"
            .SiteForExt = True
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "ソフマップ"
            .Comment = ""
            .Key = "Sofmap"
            .ControlIndex = CONTROL_INDEX.SOFMAP
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https://www.sofmap.com/product_detail.aspx\?sku=\w{8}?.*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "sofmap.com"
            .UrlOrderConfirm = "https://www.sofmap.com/order_list.aspx"
            .SiteForExt = True
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "Yahoo!ショッピング"
            .Comment = ""
            .Key = "YahooShopping"
            .ControlIndex = CONTROL_INDEX.YAHOO_SHOPPING
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https://store.shopping.yahoo.co.jp/.*/.*.html?.*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "shopping.yahoo.co.jp"
            .UrlOrderConfirm = "https://odhistory.shopping.yahoo.co.jp/cgi-bin/history-list?sc_i=shp_pc_store_MHD_order_history"
            .SiteForExt = True
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "LOHACO"
            .Comment = ""
            .Key = "Lohaco"
            .ControlIndex = CONTROL_INDEX.LOHACO
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https://lohaco.jp/product/\w{7}/?.*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "lohaco.jp"
            .UrlOrderConfirm = "https://lohaco.jp/odr/order/purchaseHistoryView/"
            .SiteForExt = True
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            .Name = "アスクル"
            .Comment = ""
            .Key = "Askul"
            .ControlIndex = CONTROL_INDEX.ASKUL
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = "^https://www.askul.co.jp/p/\w{6,7}/?.*$"
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .UrlRegularExclusion(0) = ""
            .UrlRegularExclusion(1) = ""
            .UrlRegularExclusion(2) = ""
            .UrlRegularExclusion(3) = ""
            .Domain = "askul.co.jp"
            .UrlOrderConfirm = "https://www.askul.co.jp/webapp/shops-club/servlet/YLogonSSLView?transitionURL=%2Fodr%2Forder%2FpurchaseHistoryView%2F"
            .SiteForExt = True
            .Covered = True
            .FlagSearch = True
            .FlagAutoOrder = True
            .FlagPossibleQuantSet = True
            .FlagPossibleTimesSet = True
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            ' Every pattern is empty, so SiteCheck never returns this entry. Its Domain is empty,
            ' which makes the SiteCheckDomain test Url Like "**", which accepts any string.
            ' FlagPossibleTimesSet is not set here or in the next entry, so it stays False.
            .Name = "-"
            .Comment = ""
            .Key = ""
            .ControlIndex = CONTROL_INDEX.NO
            .Provider = ""
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = ""
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .Domain = ""
            .UrlOrderConfirm = ""
            .SiteForExt = False
            .Covered = False
            .FlagSearch = True
            .FlagAutoOrder = False
            .FlagPossibleQuantSet = False
        End With

        ReDim Preserve DataSite(UBound(DataSite) + 1)
        DataSite(UBound(DataSite)).Initialize()
        With DataSite(UBound(DataSite))
            ' Has no patterns and Covered is False, so it is reached only by name, for example by
            ' SiteGet_SearchURL.
            .Name = "楽天商品価格ナビ"
            .Comment = ""
            .Key = "RakutenProduct"
            .ControlIndex = CONTROL_INDEX.NO
            .Provider = "楽天アフィリエイト"
            .MerchantID = ""
            .OfferID = ""
            .UrlRegularExpression(0) = ""
            .UrlRegularExpression(1) = ""
            .UrlRegularExpression(2) = ""
            .UrlRegularExpression(3) = ""
            .Domain = "rakuten.co.jp"
            .UrlOrderConfirm = ""
            .SiteForExt = False
            .Covered = False
            .FlagSearch = True
            .FlagAutoOrder = False
            .FlagPossibleQuantSet = False
        End With

        '商品購入ボタン（楽天市場）
        MyArr.AddStr(RakutenOrderButton, "買い物かごに入れる")
        MyArr.AddStr(RakutenOrderButton, "買い物かごにいれる")
        MyArr.AddStr(RakutenOrderButton, "買い物カゴに入れる")
        MyArr.AddStr(RakutenOrderButton, "買い物かごに入れる【注文する】")
        MyArr.AddStr(RakutenOrderButton, "買い物かごに入れる（ご注文ボタン）")
        MyArr.AddStr(RakutenOrderButton, "買い物かごに入れる☆")
        MyArr.AddStr(RakutenOrderButton, " 　買い物かごに入れる 　")
        MyArr.AddStr(RakutenOrderButton, "商品の購入画面に進む（クリック）")
        MyArr.AddStr(RakutenOrderButton, "ご注文はコチラ")
        MyArr.AddStr(RakutenOrderButton, "かごに入れる")
        MyArr.AddStr(RakutenOrderButton, "カゴに入れる")
        MyArr.AddStr(RakutenOrderButton, "ご購入手続きへ")
        MyArr.AddStr(RakutenOrderButton, "こちらの新車の契約を申し込む")
    End Sub

    '拡張サイト向けのサポートサイトを削除する
    Public Sub Site_RemoveForEXT()
        ' Walks from the end so that the entry shifted into position i by a removal is not
        ' skipped. Each removal moves every later entry down by one; with the table as built, "-"
        ' and 楽天商品価格ナビ end up at indices 5 and 6 and the pruned table has seven entries.
        For i As Integer = UBound(DataSite) To 0 Step -1
            If DataSite(i).SiteForExt = True Then
                For j As Integer = i To UBound(DataSite) - 1
                    DataSite(j) = DataSite(j + 1)
                Next j
                ReDim Preserve DataSite(UBound(DataSite) - 1)
            End If
        Next i
    End Sub

    '設定されたURLは適用されるサイトか調べる
    Public Function SiteCheck(Url As String) As Integer
        ' Returns the index of the first entry, in table order, that no exclusion pattern rejects
        ' and that one of its inclusion patterns accepts, or -1. Where patterns of two entries
        ' overlap, the earlier entry wins. Site_GetSpecification relies on this to pick the site.
        Dim Ptn As System.Text.RegularExpressions.Regex
        Dim bolExclusion As Boolean

        ' All matching runs on the form Program.Get_PrimitiveUrl returns, so the patterns must
        ' describe that form; a Nothing or empty result returns -1 without scanning.
        Url = Program.Get_PrimitiveUrl(Url)
        If Url Is Nothing OrElse Url = "" Then
            Return -1
        End If

        '対応サイトのURLパターン一覧に該当するか調べる
        For lIdxSite = 0 To UBound(DataSite)
            '除外用正規表現にマッチしたらスルー
            bolExclusion = False
            For i As Integer = 0 To 3
                ' In VB a Nothing string compares equal to "", so slots never assigned, as in the
                ' three Rakuten entries, are skipped just like empty ones.
                If DataSite(lIdxSite).UrlRegularExclusion(i) <> "" Then
                    ' The static Regex.IsMatch uses default options, so matching is case-sensitive
                    ' and the pattern string is parsed again unless the Regex cache still holds
                    ' it.
                    If Regex.IsMatch(Url, DataSite(lIdxSite).UrlRegularExclusion(i)) = True Then
                        bolExclusion = True
                        Exit For
                    End If
                End If
            Next i
            ' Skips only this entry; a later entry may still accept the URL.
            If bolExclusion = True Then
                Continue For
            End If

            '正規表現にマッチした場合は終了
            For i As Integer = 0 To 3
                If DataSite(lIdxSite).UrlRegularExpression(i) <> "" Then
                    If Regex.IsMatch(Url, DataSite(lIdxSite).UrlRegularExpression(i)) = True Then
                        Return lIdxSite
                    End If
                End If
            Next i
        Next lIdxSite

        'みつからない
        Return -1
    End Function

    'ホスト名のみで比較するバージョン
    Public Function SiteCheckDomain(Url As String) As Integer
        '見つからない
        SiteCheckDomain = -1

        ' The first match wins. An entry whose Domain repeats an earlier one is never returned
        ' here.
        For idx As Integer = 0 To UBound(DataSite)
            ' Like is used with * around the Domain, so this is a substring test; "." has no
            ' special meaning in Like. A URL containing "biccamera.rakuten.co.jp" does not contain
            ' the three earlier domains and returns 3. When no earlier domain appears, the "-"
            ' entry, whose empty Domain makes the pattern "**", accepts the URL, so as built this
            ' returns that entry rather than -1 and never reaches the last entry.
            If Url Like "*" & DataSite(idx).Domain & "*" Then
                Return idx
            End If
        Next idx
    End Function

    'サイトから商品情報を取得する
    Public Function Site_GetSpecification(Slt As Integer, Url As String) As Boolean
        ' Returns False only when SiteCheck finds no entry, with the slot already cleared.
        ' Otherwise it returns True and fills the slot, even when every download failed, in which
        ' case the name and code are empty, the price is 0 and the stock is STOCK.UNKNOWN. Entries
        ' with Covered False skip downloading and get the same defaults.
        Dim HtmTim As Date      'ホットモックの時刻
        Dim Nam As String = ""  '商品名
        Dim Cod As String = ""  '商品コード
        Dim Cho As String = ""   '選択肢の内容
        Dim Chk As CHECK_METHOD
        Dim tmpPri As Decimal = 0 '一時価格規制用
        Dim tmpStc As STOCK = STOCK.UNKNOWN '一時価格規制用
        ' Two Nothing dates, meaning Date.MinValue, stand for no sale start and no sale end.
        Dim tmpTim() As Date = {Nothing, Nothing}  'タイムセール時間保存用

        Dim strErrPath As String
        Dim strResponse As String
        Dim bytResponse As Byte()
        Dim CharSet As String
        Dim flgInternetOptionRefresh As Boolean

        Dim idxSite As Integer '対応サイトのインデックス
        Dim [Try] As Integer  'サイトトライ用

        ' The handler is only installed outside debug mode, so in debug mode an exception reaches
        ' the caller instead of marking the slot unknown.
        If MyCom.IsDbg = False Then
            On Error GoTo ErrLabel
        End If

        ' The slot is cleared before anything else, so an unrecognized URL leaves no stale data
        ' from an earlier item.
        Access.DataAmzn(Slt) = Access.DataAmznClear

        'urlの対応サイトを調べる
        idxSite = SiteCheck(Url)
        If idxSite < 0 Then
            Return False
        End If

        Dim tim(1) As Date

        ' SiteCheck normalized only its own ByVal copy, so the URL is normalized again here for
        ' downloading and for the stored links.
        Url = Program.Get_PrimitiveUrl(Url)
        If DataSite(idxSite).Covered = True Then    '対応したサイトなら
            '商品情報ダウンロード

            For [Try] = 0 To MAX_SITE_RETRY - 1
                ' Called before every attempt, so a retry does not reuse the page fetched by the
                ' previous attempt.
                flgInternetOptionRefresh = DeleteUrlCacheEntry(Url)

                '取得方法の選別
                Select Case DataSite(idxSite).Name
                    Case "オムニ７"
                        Chk = Program.OptSevenMethod
                        ' InStr returns a position, and any non-zero position counts as True. Host
                        ' prefixes beginning "//iyec." always use the DLL method, whatever
                        ' Program.OptSevenMethod says.
                        If InStr(1, Url, "//iyec.", CompareMethod.Binary) Then
                            Chk = CHECK_METHOD.DLL
                        End If
                    Case "楽天ブックス", "楽天市場", "楽天ビック"
                        Chk = Program.OptRakutenMethod
                    Case "amazon.co.jp"
                        Chk = Program.OptAmazonMethod
                    Case Else
                        'アクセス方法：0=OBJECT|リファラ無し,1=MSXML2,2=DLL,3=INTERNAL
                End Select

                Select Case Chk
                    Case CHECK_METHOD.MSXML_GET
                        bytResponse = MyMSX.Download_ByMSXML2(Url, "GET", True, LIMIT_TIMEOUT_CHECK)
                    Case CHECK_METHOD.SERVER_GET
                        bytResponse = MyMSX.Download_ByServerXML(Url, "GET", True, LIMIT_TIMEOUT_CHECK)
                    Case CHECK_METHOD.DLL 'ダウンロード
                        bytResponse = MyWeb.Download_ByDLL(Url, "", LIMIT_TIMEOUT_CHECK, False)
                    Case CHECK_METHOD.INTERNAL
                        bytResponse = MyWeb.DownLoad_ByHttpWebRequest(Url, LIMIT_TIMEOUT_CHECK, Nothing, "Default", "", "")
                End Select
                ' A download that returns Nothing skips parsing and goes straight to the wait and
                ' the next attempt.
                If IsNothing(bytResponse) = False Then
                    '商品情報のダウンロード完了
                    strResponse = System.Text.Encoding.UTF8.GetString(bytResponse)

                    CharSet = MyWeb.Check_CharSet(strResponse)
                    ' An amazon.co.jp page without "IE=edge", or any page whose charset starts
                    ' with EUC or was not found, is re-read as EUC-JP; a charset starting with
                    ' SHIFT_JIS is re-read as Shift-JIS, and any other charset keeps the UTF-8
                    ' text. Like is case-sensitive here, so the charset text must match these
                    ' capitals.
                    If (DataSite(idxSite).Name = "amazon.co.jp" AndAlso InStr(1, strResponse, "IE=edge") = 0) OrElse _
                        (CharSet Like "EUC*" OrElse CharSet = "") Then
                        strResponse = System.Text.Encoding.GetEncoding("euc-jp").GetString(bytResponse)
                    ElseIf CharSet Like "SHIFT_JIS*" Then
                        strResponse = System.Text.Encoding.GetEncoding("shift-jis").GetString(bytResponse)
                    End If

                    If MyCom.IsDbg = True Then
                        strErrPath = MyCom.AppPath & "\Xml\商品情報.txt"
                        MyFil.WriteText(strErrPath, strResponse, Nothing)
                    End If

                    '取得状態をみる
                    Nam = MyWeb.Convert_HTMLSpecialChar(SiteGet_ItemName(idxSite, strResponse))
                    Cod = SiteGet_ItemCode(idxSite, strResponse)
                    tmpStc = SiteGet_PossibleOrder(idxSite, strResponse)
                    tmpPri = SiteGet_Price(idxSite, strResponse)
                    Cho = SiteGet_Choice(idxSite, strResponse)
                    tmpTim = SiteGet_TimeSale(idxSite, strResponse)

                    ' For the 楽天市場 entry an orderable item is downgraded when a sale window
                    ' applies. With a window from 12:00 to 13:00, a page read at 11:50 is before
                    ' the start minus READY_TERM_TIMESALE seconds and becomes ORDER_IMPOSSIBLE, a
                    ' page read at 13:05 is past the end and also becomes ORDER_IMPOSSIBLE, and a
                    ' page read inside the window stays orderable. A date left as Nothing skips
                    ' its check.
                    If DataSite(idxSite).Name = "楽天市場" Then
                        If tmpStc = STOCK.ORDER_POSSIBLE Then
                            '時間の計算

                            'タイムセール開始時間の前の14秒以内にいたら抜ける
                            If Nothing <> tmpTim(0) AndAlso Now < DateAdd(DateInterval.Second, -READY_TERM_TIMESALE, tmpTim(0)) Then
                                tmpStc = STOCK.ORDER_IMPOSSIBLE
                            End If

                            'タイムセール終了時間に入っていたら抜ける
                            If Nothing <> tmpTim(1) AndAlso tmpTim(1) < Now Then
                                tmpStc = STOCK.ORDER_IMPOSSIBLE
                            End If
                        End If
                    End If

                    ' ORDER_IMPOSSIBLE, which includes a page where Amazon_CheckSeller failed,
                    ' forces the price to -1, the same value SiteGet_Price uses for no price.
                    If DataSite(idxSite).Name = "amazon.co.jp" Then
                        '販売元がAmazonじゃ無かったらダメ
                        If tmpStc = STOCK.ORDER_IMPOSSIBLE Then
                            tmpPri = -1
                        End If
                    End If

                    ' SiteConfirm_AccessSuccess returns True for every index, so the first attempt
                    ' that downloads any bytes ends the loop; retries only happen when a download
                    ' returns Nothing.
                    If SiteConfirm_AccessSuccess(idxSite, strResponse) = True Then
                        Exit For
                    End If
                End If

                ' Reached after every attempt that did not exit, including the fifth, so a run
                ' with no successful download lasts about five intervals.
                MyCom.WaitTime(RETRY_INTERVAL, True, True)
            Next [Try]
        End If

        ' DetailPageURL is the normalized product link, and AffiliateUrl is built from it rather
        ' than from the raw URL. Enabled is set True for every recognized site, which
        ' Shop_CheckCoveredSite tests first.
        With Access.DataAmzn(Slt)
            .DetailPageURL = SiteGet_PrimitiveURL(idxSite, Url)
            .AffiliateUrl = SiteGet_AffiliateURL(idxSite, .DetailPageURL, False)
            .ItemName = Nam
            .ItemCode = Cod
            .SiteIndex = idxSite
            .Price = tmpPri
            .Choice = Cho
            .TimeSale(0) = tmpTim(0)
            .TimeSale(1) = tmpTim(1)
            .Availability = tmpStc
            .Enabled = True
        End With

' Both the normal path and the error path end here, so the caller gets True even after an
' exception.
Finish:
        Return True

        '一旦不在にしておく
ErrLabel:
        ' Only Availability is reset, so an exception leaves whatever was already written to the
        ' slot, which may be just the cleared state, but marked unknown.
        Access.DataAmzn(Slt).Availability = STOCK.UNKNOWN
        GoTo Finish
    End Function

    'サイトがちゃんとアクセス出来たかを返す
    Public Function SiteConfirm_AccessSuccess(Idx As Integer, Htm As String) As Boolean
        ' The Select lists five site names with empty bodies, so ret is never changed and every
        ' index gives True.
        Dim ret As Boolean  '返

        '対応サイト名
        ret = True

        Select Case DataSite(Idx).Name
            Case "オムニ７", "楽天ブックス", "楽天市場", "楽天ビック", "amazon.co.jp"
        End Select

        Return ret
    End Function

    '商品詳細ページのプライマリURLを取得する
    Public Function SiteGet_PrimitiveURL(Idx As Integer, Url As String) As String
        ' Returns "" for a negative index. Rakuten providers go through Rakuten_GetPrimitiveUrl,
        ' which gives "" for a URL that lacks rakuten.co.jp. The amazon.com branch rebuilds the
        ' link through Amazon_GetMerchantURL. Every other provider, empty included, keeps the URL
        ' as given.
        Dim ret As String   '返

        If Idx < 0 Then
            Return ""
        End If

        Select Case DataSite(Idx).Provider
            Case "セブンアフィリエイト", "バリューコマース"
            Case "楽天アフィリエイト"
                Url = Rakuten_GetPrimitiveUrl(Url)
            Case "amazon.com"
                Url = Amazon_GetMerchantURL(Url, "AN1VRQENFRJN5")
        End Select

        Return Url
    End Function

    '商品詳細ページのアフィリエイトURLを取得する
    Public Function SiteGet_AffiliateURL(Idx As Integer, Url As String, Optional FlgAPI As Boolean = True) As String
        ' Returns "" for a negative index and the URL unchanged when Program.IsAfi is False.
        ' Otherwise the entry's Provider picks the format: a seven relay link, a referral link
        ' built from URL_VC_HEADER, a Rakuten affiliate link, a rebuilt product link, or, for an
        ' empty Provider, the URL as given.
        Dim url2 As String
        Dim sbt1, sbt2, sbt3 As String

        If (Idx < 0) Then
            Return ""
        End If

        If Program.IsAfi = False Then
            Return Url
        End If

        Select Case DataSite(Idx).Provider
            Case "セブンアフィリエイト"
                url2 = Omni7_GetAffiliateUrl(Url)
            Case "バリューコマース"
                sbt1 = ""
                ' The offer ID is the pid of the referral link. For the オムニ７ entry it is replaced
                ' only for the iyec and akachan host prefixes; every other listed prefix has an
                ' empty Case and keeps the entry's OfferID.
                sbt2 = DataSite(Idx).OfferID
                Select Case DataSite(Idx).Name
                    Case "オムニ７"
                        ' MidToken between "//" and ".omni7.jp" yields the host prefix, such as
                        ' loft for a loft.omni7.jp host.
                        Select Case MyStr.MidToken(1, Url, "//", ".omni7.jp")
                            Case "loft"
                            Case "7net"
                            Case "iyec"
                                sbt2 = "886916439"
                            Case "edepart"
                            Case "lbreath"
                            Case "akachan"
                                sbt2 = "886916320"
                            Case "victoriagolf"
                            Case "supersportsxebio"
                            Case "victoriasurfandsnow"
                            Case "nitori"
                            Case "sowxp"
                            Case "nissen"
                            Case "pets-kojima"
                            Case "duskin"
                        End Select
                    Case "あみあみ"
                        sbt1 = "%26affid%3Dvc"
                    Case "amazon.co.jp"
                        ' url2 briefly holds the ASIN. When one is found the target becomes the
                        ' canonical gp/product link on the entry's Domain; otherwise the original
                        ' URL is kept. sbt1 then adds the already-encoded tag suffix after the
                        ' vc_url value.
                        url2 = Amazon_GetASIN(Url)
                        If Not (url2 = "") Then
                            Url = "https://www." & DataSite(Idx).Domain & "/gp/product/" & url2
                        End If
                        sbt1 = "%3Ftag%3Dvc-22%26linkCode%3Dure%26m%3DAN1VRQENFRJN5"
                End Select
                ' The target URL is encoded as UTF-8, then "%2e" is turned back into ".", and sbt1
                ' is appended last so its encoded parameters become part of the vc_url value.
                url2 = URL_VC_HEADER & sbt2 & "&vc_url=" & Replace(MyCom.UrlEncodeUtf8(Url), "%2e", ".")
                url2 = url2 & sbt1
            Case "楽天アフィリエイト"
                url2 = Rakuten_GetAffiliateUrl(Url)
            Case "amazon.com"
                url2 = Amazon_GetASIN(Url)
                url2 = "https://www." & DataSite(Idx).Domain & "/gp/product/" & url2 & "?m=AN1VRQENFRJN5"
            Case Else
                url2 = Url
        End Select

        Return url2
    End Function

    'SITE内検索で使用する検索URL
    Public Function SiteGet_SearchURL(Idx As Integer, Wrd As String) As String
        ' Builds the search page for an entry chosen by Name and returns "" for names with no
        ' case. Idx must be a valid index, so a -1 from SiteGet_Index cannot be passed straight
        ' in. Most keywords are encoded as UTF-8; 楽天ブックス uses EUC, and ビックカメラ and ソフマップ use
        ' MyCom.UrlEncode.
        Dim ret As String

        ret = ""

        Select Case DataSite(Idx).Name
            Case "オムニ７"
                ret = "https://7net.omni7.jp/search/?keyword=" & MyCom.UrlEncodeUtf8(Wrd) & "&searchKeywordFlg=1"
                ' The finished search URL is itself encoded and wrapped in the affiliate relay
                ' link with admainid 10000001.
                ret = "https://7af-ent.omni7.jp/relay/affiliate/entranceProcess.do?url=" & MyCom.UrlEncodeUtf8(ret) & "&affid=SEVEN_AFFILIATE_ID&admainid=10000001&link=6&ver=1"
            Case "楽天ブックス"
                ret = "https://search.books.rakuten.co.jp/bksearch/nm?g=000&sitem=" & MyCom.UrlEncodeEUC(Wrd) & "&x=0&y=0"
                ' FlgPri is False so the search URL is wrapped as it is instead of first being
                ' passed through Rakuten_GetPrimitiveUrl, which handles the query part of a URL.
                ret = Rakuten_GetAffiliateUrl(ret, False)
            Case "楽天市場"
                ret = "https://search.rakuten.co.jp/search/mall/" & MyCom.UrlEncodeUtf8(Wrd) & "/-/"
                ret = Rakuten_GetAffiliateUrl(ret, False)
            Case "楽天ビック"
                ret = "https://biccamera.rakuten.co.jp/search/mall/" & MyCom.UrlEncodeUtf8(Wrd) & "/"
                ret = Rakuten_GetAffiliateUrl(ret, False)
            Case "amazon.co.jp"
                ret = "https://www.amazon.co.jp/s/ref=nb_sb_noss?__mk_ja_JP=%E3%82%AB%E3%82%BF%E3%82%AB%E3%83%8A&url=search-alias%3Daps&field-keywords=" & MyCom.UrlEncodeUtf8(Wrd)
            Case "ビックカメラ"
                ret = "https://www.biccamera.com/bc/category/?q=" & MyCom.UrlEncode(Wrd)
            Case "ヨドバシカメラ"
                ret = "https://www.yodobashi.com/?word=" & MyCom.UrlEncodeUtf8(Wrd)
            Case "ソフマップ"
                ret = "https://www.sofmap.com/search_result.aspx?gid=&keyword=" & MyCom.UrlEncode(Wrd)
            Case "Yahoo!ショッピング"
                ret = "https://shopping.yahoo.co.jp/search?first=1&tab_ex=commerce&fr=shp-prop&oq=&aq=&mcr=1935056887ecc56c89fe581d16993eb5&ts=1594614414&p=" & MyCom.UrlEncodeUtf8(Wrd) & "&cid=&pf=&pt=&area=14&dlv=&sc_i=shp_pc_top_searchBox_2&sretry=1"
            Case "LOHACO"
                ret = "https://lohaco.jp/ksearch/?searchWord=" & MyCom.UrlEncodeUtf8(Wrd) & "&categoryLl=&categoryL=&categoryM=&categoryS=&isPickup=1&isAd=1"
            Case "アスクル"
                ret = "https://www.askul.co.jp/ksearch/?searchWord=" & MyCom.UrlEncodeUtf8(Wrd) & "&categoryLl=&categoryL=&categoryM=&categoryS=&categoryLll=&fluxSearch=ON"
            Case "楽天商品価格ナビ"
                ret = "https://product.rakuten.co.jp/search/?search_mode=1&q=" & MyCom.UrlEncodeUtf8(Wrd)
                ret = Rakuten_GetAffiliateUrl(ret, False)
            Case "Googleショッピング"
                ret = "https://www.google.co.jp/products?q=" & MyCom.UrlEncodeUtf8(Wrd)
        End Select
        Return ret
    End Function

    '商品詳細ページから商品名を抜き出す
    Public Function SiteGet_ItemName(Idx As Integer, ByRef Htm As String) As String
        ' Each case pulls the name between fixed markers in the page and resets ptr to 1 before
        ' each search, so every search starts at the top of the page. The result is "" when no
        ' marker is found or the site has no case. Site_GetSpecification decodes special
        ' characters in the result afterwards.
        Dim ret As String   '返
        Dim ptr As Integer

        ret = ""

        Select Case DataSite(Idx).Name
            Case "オムニ７"
                ptr = 1
                ret = MyStr.Banishies(MyStr.Get_Trim( _
                    MyStr.MidToken(ptr, Htm, """h1ProductName"">", "</") _
                    ), vbCr & "," & vbLf, ",")
            Case "楽天ブックス"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "<div id=""productTitle"">", "</div>")
                ret = MyStr.Banishies(MyStr.StrExcludeEnclose(ret, "<", ">", -1, 1, ""), vbCr & "," & vbLf, ",")
                ret = MyStr.Get_Trim(ret)
            Case "楽天市場"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "&amp;item_name=", "&amp;")
                If ret <> "" Then
                    ' The item_name value inside an escaped link is URL-decoded as EUC, and <br>
                    ' or <BR> is replaced by " "; if that parameter is missing, the bold text in
                    ' the item_name block is used instead.
                    ret = MyStr.Replaces(MyWeb.UrlDecodeEUC(ret), "<br>,<BR>", " , ", ",")
                Else
                    ptr = 1
                    ret = MyStr.MidToken(ptr, Htm, """item_name""><b>", "</b>")
                    ret = MyStr.Replaces(ret, "<br>,<BR>", " , ", ",")
                End If
            Case "楽天ビック"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "data-content_title=""", """")
            Case "amazon.co.jp"
                ptr = 1
                ' Three markers are tried in turn: btAsinTitle, then productTitle, then the page
                ' <title>. Whichever one matched, the text is stripped of tags, bracketed parts,
                ' CR and LF, trimmed and decoded.
                ret = MyStr.MidToken(ptr, Htm, "<span id=""btAsinTitle"" >", "</span>")
                If ret = "" Then
                    ptr = 1
                    ret = MyStr.MidToken(ptr, Htm, "<span id=""productTitle""", "</span>")
                End If
                If ret = "" Then
                    ptr = 1
                    ret = MyStr.MidToken(ptr, Htm, "<title>", "</title>")
                End If
                ret = MyStr.StrExcludeEnclose(ret, "<", ">", -1, 1, "")
                ret = MyStr.StrExcludeEncloseX(ret, "(", ">", -1, 1, "（", "）")
                ret = MyStr.Banishies(ret, vbCr & "," & vbLf, ",")
                ret = MyStr.Get_Trim(ret)
                ret = MyWeb.Decode_HTMLSpecialText(ret)

            Case "ビックカメラ"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "data-item-name=""", """")

            Case "ヨドバシカメラ"
                ptr = 1
                Dim work As String = MyStr.MidToken(ptr, Htm, "pName js_ppPrdName"">", "</a>")
                ptr = 1
                Dim brand As String = MyStr.MidToken(ptr, work, "class=""brand"">", "<")
                ptr = 1
                Dim name As String = MyStr.MidToken(ptr, work, "class=""product js_productName"">", "<")
                ' Brand and product name come from two spans inside the same link text; when both
                ' are missing the result is " / " rather than "".
                ret = brand & " / " & name
            Case "ソフマップ"
                'リストから取得
                ptr = 1
                ' The name sits in the table row labelled 商品名, so the row is cut out first and its
                ' first <td> is taken.
                Dim work As String = MyStr.MidToken(ptr, Htm, "<th>商品名</th>", "</tr>")
                ptr = 1
                ret = MyStr.MidToken(ptr, work, "<td>", "</td>")

            Case "Yahoo!ショッピング"
                'class="mdItemInfoTitle">
                ptr = 1
                Dim work As String = MyStr.MidToken(ptr, Htm, "class=""mdItemInfoTitle"">", "<ul>")
                ptr = 1
                ret = MyStr.MidToken(ptr, work, "<h2>", "</h2>")

            Case "LOHACO"
                'class="elmTitle">
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "class=""elmTitle"">", "<")

            Case "アスクル"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "class=""productName"">", "</span>")
        End Select

        Return ret
    End Function

    '商品詳細ページから商品コードを抜き出す
    Public Function SiteGet_ItemCode(Idx As Integer, ByRef Htm As String) As String
        ' Returns the code text found for the entry, or "" for sites whose case is empty, such as
        ' the three Rakuten entries, Yahoo!ショッピング and アスクル.
        Dim ret As String   '返
        Dim ptr As Integer
        Dim Start As Integer

        ret = ""

        Select Case DataSite(Idx).Name
            Case "オムニ７"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "name=""sku_code"" value=""", """")
                ' Each fallback runs only while ret is still empty. The labelled searches start
                ' MidToken at the label's position, so the first <br> pair or summary text after
                ' that label is taken rather than one earlier in the page. InStr returning 0 means
                ' the label is absent, so that fallback is skipped.
                If ret = "" Then
                    Start = InStr(1, Htm, "ＪＡＮコード", CompareMethod.Binary)
                    If Start Then
                        ret = MyStr.MidToken(Start, Htm, "<br>", "<br>")
                    End If
                End If
                If ret = "" Then
                    Start = InStr(1, Htm, "detail_item_summary_title"">ISBN")
                    If Start Then
                        ret = MyStr.MidToken(Start, Htm, "detail_item_summary_txt"">", "</p>")
                    End If
                End If
                If ret = "" Then
                    Start = InStr(1, Htm, "detail_item_summary_title"">規格番号")
                    If Start Then
                        ret = MyStr.MidToken(Start, Htm, "detail_item_summary_txt"">", "</p>")
                    End If
                End If
                If ret = "" Then
                    Start = InStr(1, Htm, "detail_item_summary_title"">雑誌コード")
                    If Start Then
                        ret = MyStr.MidToken(Start, Htm, "detail_item_summary_txt"">", "</p>")
                    End If
                End If
                ' CR, LF and hyphens are removed last, whichever source the code came from; for
                ' example "12-34" becomes "1234".
                ret = MyStr.Banishies(ret, vbCr & "," & vbLf & ",-", ",")
            Case "楽天ブックス"
            Case "楽天市場"
            Case "楽天ビック"

            Case "amazon.co.jp"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "name=""ASIN"" value=""", """")

            Case "ビックカメラ"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "data-item-id=""", """")

            Case "ヨドバシカメラ"
                ptr = 1
                ret = MyStr.MidToken(ptr, Htm, "itemId"":""", """")

            Case "ソフマップ"
                ptr = 1
                Dim work As String = MyStr.MidToken(ptr, Htm, "<th>商品番号</th>", "</tr>")
                ptr = 1
                ret = MyStr.MidToken(ptr, work, "<td>", "</td>")

            Case "Yahoo!ショッピング"

            Case "LOHACO"
                ptr = 1
                ' The text after the 商品番号 label is stripped of tags and trimmed.
                ret = MyStr.StrExcludeEnclose(MyStr.MidToken(ptr, Htm, ">商品番号</p>", "</p>"), "<", ">", -1, 1, "")
                ret = MyStr.Get_Trim(ret)

            Case "アスクル"

        End Select

        Return ret
    End Function

    '商品が購入可能かを返す
    Public Function SiteGet_PossibleOrder(Idx As Integer, ByRef Htm As String) As STOCK

        ' Starts from ORDER_IMPOSSIBLE and returns ORDER_POSSIBLE only when a site-specific buy
        ' marker is present. Some texts override the markers: 販売期間外 on オムニ７, the sold-out text on
        ' 楽天ビック, and the closed-cart or cannot-order texts on ビックカメラ, ソフマップ and アスクル. Sites with
        ' no case, such as "-", return ORDER_IMPOSSIBLE, and any exception returns STOCK.UNKNOWN.
        If MyCom.IsDbg = True Then
            Dim strErrPath As String = MyCom.AppPath & "\商品ページ.txt"
            MyFil.WriteText(strErrPath, Htm, Nothing)
        End If

        On Error GoTo ErrLabel

        Dim StockStatus As STOCK = STOCK.ORDER_IMPOSSIBLE   '返
        Dim k As Integer

        Select Case DataSite(Idx).Name
            Case "オムニ７"
                '購入可能な物を探す
                '「販売期間外」だとなしになる
                If InStr(1, Htm, "販売期間外") Then
                    Return StockStatus
                End If
                If InStr(1, Htm, "value=""カートに入れる""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                ' A reserve button forces ORDER_POSSIBLE; without one the result of the
                ' cart-button check stands.
                If InStr(1, Htm, "value=""予約する""") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_POSSIBLE
                End If

            Case "楽天ブックス", "楽天市場"

                For k = 0 To UBound(RakutenOrderButton)
                    ' The scan stops at the first label found, either as an exact input value or
                    ' as text right before </button>; label text that differs only in kana or
                    ' spacing does not match.
                    If InStr(1, Htm, "<input value=""" & RakutenOrderButton(k) & """") Then
                        StockStatus = STOCK.ORDER_POSSIBLE
                        Exit For
                    ElseIf InStr(1, Htm, RakutenOrderButton(k) & "</button>") Then
                        StockStatus = STOCK.ORDER_POSSIBLE
                        Exit For
                    End If
                Next k
                ' These prefix checks also accept input buttons whose labels are not in
                ' RakutenOrderButton, such as any value starting 買い物かごに.
                If InStr(1, Htm, "<input value=""買い物かごに") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "<input value=""買い物カゴに") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "<input value=""予約する""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If

                ' A page carrying the new cart-button class is orderable whatever the earlier
                ' checks found.
                If InStr(1, Htm, "cart-button checkout new-cart-button") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_POSSIBLE
                End If

            Case "楽天ビック"
                If InStr(1, Htm, ">商品をかごに追加<") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If

                ' The sold-out text wins even when the add-to-cart text is also on the page.
                If InStr(1, Htm, ">この商品は売り切れです<") Then
                    Return STOCK.ORDER_IMPOSSIBLE
                Else
                    Return StockStatus
                End If

            Case "amazon.co.jp"
                'ショッピングカートに入れる 
                If Amazon_CheckSeller(Htm) = False Then
                    Return StockStatus
                End If

                If InStr(1, Htm, "alt=""この商品を今日予約注文する""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "alt=""この商品を今日予約注文する""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "alt=""ショッピングカートに入れる""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "この商品を今日予約注文する") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "今すぐご予約ください") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "name=""submit.add-to-cart""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                ' Any one of the markers above makes the item orderable, and the buy-now button
                ' forces it regardless.
                If InStr(1, Htm, "name=""submit.buy-now""") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_POSSIBLE
                End If

            Case "ビックカメラ"
                If InStr(1, Htm, ">カートに入れる<") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If

                If InStr(1, Htm, "この商品はご購入できません。") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_IMPOSSIBLE
                End If

            Case "ヨドバシカメラ"
                If InStr(1, Htm, ">ショッピングカートに入れる<") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_POSSIBLE
                End If

            Case "ソフマップ"
                If InStr(1, Htm, "name=""cart_in_button""") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, """button cart closed""") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_IMPOSSIBLE
                End If

            Case "Yahoo!ショッピング"
                If InStr(1, Htm, "class=""elCartButton elButton""") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_POSSIBLE
                End If

            Case "LOHACO"
                If InStr(1, Htm, ">カゴに入れる<") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_POSSIBLE
                End If

            Case "アスクル"
                If InStr(1, Htm, ">カゴに入れる<") Then
                    StockStatus = STOCK.ORDER_POSSIBLE
                End If
                If InStr(1, Htm, "現在ご注文いただけません") = 0 Then
                    Return StockStatus
                Else
                    Return STOCK.ORDER_IMPOSSIBLE
                End If
        End Select

        Return StockStatus

ErrLabel:
        Return STOCK.UNKNOWN
    End Function

    '販売額を調べる
    '戻り値：-1　エラー｜その他　正常
    Public Function SiteGet_Price(Idx As Integer, ByRef Htm As String) As Decimal
        ' Returns the price as a Decimal, or -1 when the extracted text is not numeric, which also
        ' covers a site with no case. Each case tries markers in order, and most fallbacks run
        ' only while Price is still empty.
        Dim ret As Decimal
        Dim Price As String = ""    '一時格納用
        Dim str As String = ""
        Dim ptr As Integer
        Dim Tax As String

        Select Case DataSite(Idx).Name
            Case "オムニ７"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, """js-productInfoTotalPriceTax"">", "</span>")
                Price = MyStr.StrExcludeEnclose(Price, "<", ">", -1, 1, "")
                Price = MyStr.StrExcludeEnclose(Price, "(", ")", -1, 1, "")
                ' Without 円 the Select is left early and the text is tested as it stands; with it,
                ' 円 is removed, then CorrectSecurityCode and Trim are applied.
                If InStr(1, Price, "円") = 0 Then
                    Exit Select
                End If

                Price = Trim(MyStr.CorrectSecurityCode(MyStr.Banish(Price, "円")))
            Case "楽天ブックス"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, "紙書籍版", "</span>")

                ptr = 1
                Price = MyStr.MidToken(ptr, Price, "<span class=""price"">", "")
                ' Each fallback runs while Price is empty or not numeric, trying the productPrice
                ' block, a plain price span, a price span with attributes, and finally the
                ' ratItemPrice hidden value.
                If Price = "" OrElse Not IsNumeric(Price) Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "<p class=""productPrice"">", "</p>")
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Price, "class=""price"">", "</span>")
                    Price = MyStr.Banishies(Price, "（税込）,円", ",")
                End If
                If Price = "" OrElse Not IsNumeric(Price) Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "<span class=""price"">", "</span>")
                    Price = MyStr.Banishies(Price, "（税込）,円", ",")
                End If
                If Price = "" OrElse Not IsNumeric(Price) Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "<span class=""price""", "</span>")
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Price, ">", "")
                    Price = MyStr.Banishies(Price, "（税込）,円", ",")
                End If
                If Price = "" OrElse Not IsNumeric(Price) Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "id=""ratItemPrice"" value=""", """")
                    Price = MyStr.Banishies(Price, "（税込）,円", ",")
                End If

                Price = MyStr.Banishies(Price, "（税込）,円", ",")
            Case "楽天市場"
                ptr = 1
                Tax = MyStr.MidToken(ptr, Htm, "&amp;tax_flg=", "&amp;")
                Dim tmpPrice As Decimal
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, "&amp;price=", "&amp;")
                ' Price and tax_flg come from query parameters inside an escaped link. When
                ' tax_flg is "0" the price is multiplied by 1.08 and rounded by CInt, so 1000
                ' becomes 1080.
                If Tax = "0" AndAlso IsNumeric(Price) Then
                    tmpPrice = Price
                    tmpPrice = CDec(CInt(Convert.ToDouble(tmpPrice) * 1.08))
                    Price = tmpPrice.ToString
                End If

                ' Any non-empty result from the first method is kept, even if it is not numeric,
                ' which then gives -1.
                If Price <> "" Then Exit Select

                '次の手段
                ptr = 1
                Tax = MyStr.MidToken(ptr, Htm, """tax_postage"">", "</span>")
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, """price2"">", "円")
                ' The second method multiplies by 1.05 when the tax_postage text lacks 税込, so 1000
                ' becomes 1050; if Price is not numeric it is left untouched and gives -1.
                If InStr(1, Tax, "税込") = 0 AndAlso IsNumeric(Price) Then
                    tmpPrice = Price
                    tmpPrice = CDec(CInt(Convert.ToDouble(tmpPrice) * 1.05))
                    Price = tmpPrice.ToString
                End If

            Case "楽天ビック"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, "c-sideProduct__priceValue"" data-v-29e69587>", "円")

            Case "amazon.co.jp"
                ptr = 1
                ' Markers are tried in order until one gives text. The priceblock_ourprice and
                ' a-price fallbacks clear their result when it is not numeric after the yen sign
                ' and commas are removed, so the later markers still get a turn.
                Price = MyStr.MidToken(ptr, Htm, ">価格:", "</span>")
                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "class=""a-size-medium a-color-price header-price a-text-normal"">", "</span>")
                End If
                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "priceblock_ourprice", "</span>")
                    ptr = 1
                    Price = MyStr.CutToken(ptr, Price, "", ">", True)
                    Price = MyStr.Banishies(Price, "￥", ",")
                    If Not IsNumeric(Price) Then Price = ""
                End If
                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "<span class=""a-price", "</span>")
                    ptr = 1
                    Price = MyStr.CutToken(ptr, Price, "", ">", True)
                    ptr = 1
                    Price = MyStr.CutToken(ptr, Price, "<", ">", True)
                    Price = MyStr.Banishies(Price, "￥", ",")
                    If Not IsNumeric(Price) Then Price = ""
                End If

                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "data-asin-price=""", """")
                End If

                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "<span id=""priceblock_ourprice""", "</span>")
                End If

                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "class=""priceLarge"">", "</span>")
                End If
                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "class=""a-size-base a-color-price offer-price a-text-normal"">", "</span>")
                End If
                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "class=""a-size-medium a-color-price offer-price a-text-normal"">", "</span>")
                End If
                If Price = "" Then
                    ptr = 1
                    Price = MyStr.MidToken(ptr, Htm, "class=""a-size-medium a-color-price"">", "</span>")
                End If
                ' Whichever marker matched, the yen sign and commas are removed and the text is
                ' trimmed and stripped of tags and bracketed parts before the numeric test.
                Price = MyStr.Banishies(Price, "￥", ",")
                Price = MyStr.Get_Trim(Price)
                Price = MyStr.StrExcludeEnclose(Price, "<", ">", -1, 1, "")
                Price = MyStr.StrExcludeEncloseX(Price, "(", ">", -1, 1, "（", "）")

            Case "ビックカメラ"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, "itemprop=""price"" content=""", """")
            Case "ヨドバシカメラ"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, "id=""js_scl_unitPrice"">", "<")
                Price = MyStr.Banishies(Price, "￥", ",")
            Case "ソフマップ"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, "<span class=""price"">", "</strong>")
                Price = MyStr.StrExcludeEnclose(Price, "<", ">", -1, 1, "")
                Price = Replace(Price, "&yen;", "")
            Case "Yahoo!ショッピング"
                ptr = 1
                Price = MyStr.MidToken(ptr, Htm, """product:price:amount"" content=""", """")

            Case "LOHACO"
                ptr = 1
                Dim work As String = MyStr.MidToken(ptr, Htm, "class=""elmPrice"">", "</span>")
                ptr = 1
                ' The price is the text after the full-width yen sign inside the price span; if
                ' that sign is missing MidToken finds nothing and the result is -1.
                Price = MyStr.MidToken(ptr, work, "￥", "")

            Case "アスクル"
                '"class="price">¥294<"
                ptr = 1
                Dim work As String = MyStr.MidToken(ptr, Htm, "class=""price"">", "</span>")
                ptr = 1
                Price = MyStr.MidToken(ptr, work, "￥", "")
        End Select

        ' IsNumeric decides between a real price and -1, so a page with an unparsable price looks
        ' the same as one with none.
        If IsNumeric(Price) Then
            ret = CDec(Price)
        Else
            GoTo NoPrice
        End If

        Return ret

NoPrice:
        '価格なし
        Return -1
    End Function

    '選択肢を入手する　※長いぞ
    Public Function SiteGet_Choice(Idx As Integer, ByRef Htm As String) As String
        ' Only the 楽天市場 entry produces output; every other site returns "". CheckBox is never
        ' filled, so the result is SelectText alone.
        Dim ret As String = "" '返
        Dim TmpTxt1, TmpTxt2, TmpTxt3(), TmpTxt4 As String  '一時使用
        Dim ptr, ptr2 As Integer    'ポインタ
        Dim Hit As Integer  '見つかった場所
        Dim SelectText, CheckBox As String
        Dim SelectList() As String

        CheckBox = ""
        SelectText = ""

        Select Case DataSite(Idx).Name
            Case "オムニ７"

            Case "楽天ブックス"
            Case "楽天市場"
                ptr = 1
                ' Each pass takes the next choice label span and then looks from that point for a
                ' select or a checkbox. A select with label L and options A and B adds
                ' <L><2><A><B>, and a checkbox adds <CHECKBOX><value>. The loop ends once MidToken
                ' leaves ptr at zero or below.
                Do
                    'スペックに相当する項目のテキストを抜き出してSELECTを探す
                    '<span class="choice">
                    TmpTxt1 = MyStr.MidToken(ptr, Htm, "<span class=""choice", "</span>")
                    MyCom.InString(1, TmpTxt1, "<,>", False, Hit)
                    If Hit = 1 Then
                        TmpTxt1 = MyStr.CutToken(1, TmpTxt1, "", ">", True)
                    End If
                    TmpTxt1 = MyStr.StrExcludeEnclose(TmpTxt1, "<", ">", -1, 1, "")
                    If ptr <= 0 Then
                        Exit Do
                    End If

                    '<select name="choice"～にリストがないかを見る
                    Dim ptr1 As Integer = ptr
                    ' The list is erased on each pass, so the option count written below covers
                    ' only the current select.
                    Erase SelectList
                    '<select name="choice">をみつける
                    TmpTxt2 = MyStr.MidToken(ptr1, Htm, "<select name=""choice""", "</select>")
                    'あるか？
                    If TmpTxt2 = "" Then
                        'チェックボックスがないかを見る
                        ptr1 = ptr
                        TmpTxt1 = MyStr.MidToken(ptr1, Htm, "<span><input ", "</span>")
                        If InStr(1, TmpTxt1, "type=""checkbox""") Then
                            SelectText &= "<CHECKBOX>"

                            SelectText &= "<" & MyStr.MidToken(1, TmpTxt1, "value=""", """") & ">"
                        End If
                    Else
                        '<select name="choice">で始まる
                        SelectText = SelectText & "<" & TmpTxt1 & ">"

                        ptr2 = 1
                        Do
                            'すべての選択肢をリストに入れる
                            TmpTxt4 = MyStr.MidToken(ptr2, TmpTxt2, "<option value=""", "</option>")
                            If TmpTxt4 = "" Then
                                Exit Do
                            End If
                            MyArr.AddStr(SelectList, MyStr.GeToken(TmpTxt4, ">", 1))
                        Loop

                        '選択肢が含まれた場合に表示
                        If IsNothing(SelectList) = False Then
                            ' The count is UBound plus one, so two options write <2> followed by
                            ' one bracketed item per option.
                            SelectText = SelectText & "<" & CStr(UBound(SelectList) + 1) & "><" & Join(SelectList, "><") & ">"
                        End If
                    End If

                    ' Adds 10, the value of LEAST_INTERVAL_SECOND, to ptr before the next search.
                    ptr = ptr + LEAST_INTERVAL_SECOND
                Loop

                ' Commas become 、 and CR and LF are removed, so the bracketed list has no commas
                ' or line breaks; half-width parentheses become full-width.
                SelectText = Replace(SelectText, ",", "、")
                SelectText = MyStr.Replaces(SelectText, vbCr & "," & vbLf & ",(,)腀", ",,（,）", ",")

                'ラジオボタンの選択肢を探す
                ptr = 1
                Erase SelectList
                Do
                    ' Each inventory_id radio button is found in turn; its value is read from an
                    ' input tag that starts up to 40 characters earlier, and ptr moves one past
                    ' the match so the next search finds the next button.
                    ptr = InStr(ptr, Htm, "type=""radio"" name=""inventory_id""")
                    If ptr = 0 Then
                        Exit Do
                    End If
                    TmpTxt1 = MyStr.MidToken(ptr - 40, Htm, "<input value=""", """")
                    MyArr.AddStr(SelectList, TmpTxt1)
                    ptr = ptr + 1
                Loop
                If IsNothing(SelectList) = False Then
                    SelectText &= "<ラジオボタン>"
                    SelectText = SelectText & "<" & CStr(UBound(SelectList) + 1) & "><" & Join(SelectList, "><") & ">"
                End If

                ' The whole result is wrapped as <CHOICE>...<END> only when something was found.
                If SelectText <> "" Then
                    SelectText = "<CHOICE>" & SelectText & "<END>"
                End If

            Case "楽天ビック"
            Case "amazon.co.jp"
            Case "ビックカメラ"
            Case "ヨドバシカメラ"
            Case "ソフマップ"
            Case "Yahoo!ショッピング"
            Case "LOHACO"
            Case "アスクル"
        End Select

        ret = SelectText & CheckBox

        Return ret
    End Function

    'タイムセール時間を見つける
    Public Function SiteGet_TimeSale(Idx As Integer, ByRef Htm As String) As Date()
        ' Returns a two-element array of sale start and sale end; an element left as Nothing, that
        ' is Date.MinValue, means that bound was not found. Only the 楽天ブックス and 楽天市場 entries look
        ' for one.
        Dim ret(1) As Date
        Dim td() As String
        Dim Start As Integer

        ret = {Nothing, Nothing}

        Select Case DataSite(Idx).Name
            Case "オムニ７"

            Case "楽天ブックス"
                Start = InStr(1, Htm, ">販売期間", CompareMethod.Binary)
                If Start = 0 Then GoTo Finish
                Dim str As String = MyStr.MidToken(Start, Htm, "販売期間", "</")
                If str = "" Then GoTo Finish
                ' The period text is split on ～; for text A～B where both parse as dates, ret(0) is
                ' A and ret(1) is B. A missing or unparsable part leaves its element as Nothing,
                ' and the string is converted to Date with the current culture.
                td = Split(str, "～")
                If IsDate(td(0)) Then ret(0) = td(0)
                If 1 <= UBound(td) AndAlso IsDate(td(1)) Then
                    ret(1) = td(1)
                End If

            Case "楽天市場"
                Start = InStr(1, Htm, """time_sale"">販売期間", CompareMethod.Binary)
                If Start <> 0 Then
                    ' The span search starts 10 characters past the label match and takes the next
                    ' class="time_sale" span it finds from there.
                    Start += LEAST_INTERVAL_SECOND
                    Dim str As String = MyStr.MidToken(Start, Htm, "class=""time_sale"">", "</span>")
                    If str <> "" Then
                        td = Split(str, "～")
                        If IsDate(td(0)) Then ret(0) = td(0)
                        If 1 <= UBound(td) AndAlso IsDate(td(1)) Then
                            ret(1) = td(1)
                        End If
                    End If
                End If

            Case "楽天ビック"
            Case "amazon.co.jp", "ビックカメラ", "ヨドバシカメラ"
        End Select
Finish:
        Return ret
    End Function

    'サイト登録名称からサイトIDを返す
    Public Function SiteGet_Index(Nam As String) As Integer
        ' Linear search by exact Name; the first match wins and -1 means no entry has that name.
        ' The index is only valid for the table as it stands, so after Site_RemoveForEXT names
        ' must be looked up again.
        For idx As Integer = 0 To UBound(DataSite)
            If DataSite(idx).Name = Nam Then
                Return idx
            End If
        Next idx
        Return -1
    End Function

    '各サイトのオーダー可否を調べる
    '戻り値：True=購入可能アイテム | False=購入不可
    Public Function Shop_CheckCoveredSite(Slt As Integer) As Boolean
        ' A slot that was cleared or never filled has Enabled False and returns before SiteIndex
        ' is used. For an enabled slot, SiteIndex must still be a valid position in the current
        ' DataSite.
        If Access.DataAmzn(Slt).Enabled = False Then
            Return False
        End If

        If DataSite(Access.DataAmzn(Slt).SiteIndex).Covered = False Then
            Return False
        End If

        Return True
    End Function

    'オムニ7のリンクからアフィリを抜き出す
    Public Function Omni7_GetAffiliateUrl(Url As String) As String
        ' Returns "" unless the URL contains ".omni7.jp". Otherwise it builds a relay link whose
        ' admainid comes from the URL's host prefix; prefixes with an empty Case, or not listed,
        ' get an empty admainid.
        Dim ret As String
        Dim SevenId As String   '抜き出し用一時保存

        If Url Like "*.omni7.jp*" = False Then
            Return ""
        End If

        ' Both this test and the .omni7.jp test above must pass; the inner target is then taken
        ' from the url parameter and UTF-8 decoded, so the relay link is rebuilt around the real
        ' product page instead of being wrapped again.
        If Url Like "*www.7netshopping.jp/relay/affiliate*" Then
            '新型のオムニ7のアフィリエイトが使われている
            Dim ptr As Integer = 1
            Url = MyStr.MidToken(ptr, Url, "?url=", "&affid=")
            Url = MyWeb.UrlDecodeUTF8(Url)
        End If

        '共通部分
        '---広告主ID
        SevenId = ""
        Dim Ptr2 As Integer = 1
        ' The host prefix between "//" and ".omni7.jp" picks the admainid; for example the 7net
        ' prefix gives 10000001, and a www prefix matches no Case and leaves it empty.
        Select Case MyStr.MidToken(Ptr2, Url, "//", ".omni7.jp")
            Case "loft"
                SevenId = "10000004"
            Case "7net"
                SevenId = "10000001"
            Case "iyec"
                SevenId = "10000002"
            Case "akachan"
                SevenId = "10000005"
            Case "duskin"
                SevenId = "10000014"
            Case "edepart"
                SevenId = "10000003"
            Case "lbreath"
            Case "nissen"
                SevenId = "10000012"
            Case "nitori"
            Case "pets-kojima"
                SevenId = "10000013"
            Case "sowxp"
                SevenId = "10000011"
            Case "supersportsxebio"
            Case "victoriagolf"
            Case "victoriasurfandsnow"
        End Select
        ret = "https://7af-ent.omni7.jp/relay/affiliate/entranceProcess.do" & _
            "?url=" & MyCom.UrlEncode(Url) & _
            "&affid=SEVEN_AFFILIATE_ID" & _
            "&admainid=" & SevenId & _
            "&link=7" & _
            "&ver=1"

        Return ret
    End Function


    '楽天のリンク
    '戻り値：""=楽天リンクではなかった　その他=楽天商品詳細ページURL
    '2019/12/25 楽天広告の切断によりrakuten.co.jp,item.rakuten.cにしていたのを
    'rakuten.co.jpに戻した
    Public Function Rakuten_GetPrimitiveUrl(Url As String) As String
        ' Returns "" for anything without rakuten.co.jp. Redirect links on the hb. and pt.
        ' affiliate hosts are unwrapped to their target first, by cutting around "?pc=" or
        ' "?url=", decoding and dropping from "&m=". Every result then passes through CutToken at
        ' "?". Like is case-sensitive here, so the hosts must be lower case.
        If Url Like "*rakuten.co.jp*" = False Then
            Return ""
        End If

        Dim ptr As Integer
        If Url Like "http://hb.afl.rakuten.co.jp/*" OrElse _
            Url Like "https://hb.afl.rakuten.co.jp/*" OrElse _
            Url Like "http://pt.afl.rakuten.co.jp/*" OrElse _
            Url Like "https://pt.afl.rakuten.co.jp/*" Then

            If InStr(1, Url, "?pc=") Then
                ptr = 1
                Url = MyStr.CutToken(ptr, Url, "http", "?pc=", True)
            End If
            If InStr(1, Url, "?url=") Then
                ptr = 1
                Url = MyStr.CutToken(ptr, Url, "http", "?url=", True)
            End If

            Url = MyWeb.UrlDecodeUTF8(Url)
            If InStr(1, Url, "&m=") Then
                ptr = 1
                Url = MyStr.CutToken(ptr, Url, "&m=", "", True)
            End If

        End If

        ptr = 1
        Url = MyStr.CutToken(ptr, Url, "?", "", True)
        'ブックスだけ変則
        If Url Like "*books.rakuten*" Then
            ptr = 1
            Dim kmk As String
            ' For books links the path segment between rb/ and /item is removed, so
            ' rb/abc/item/1234567/ becomes rb/1234567/, the short form that pattern 2 of the
            ' 楽天ブックス entry accepts.
            kmk = MyStr.MidToken(ptr, Url, "rb/", "/item")
            Url = Replace(Url, "rb/" & kmk & "/item", "rb")
        End If

        Return Url
    End Function

    'リンクからアフィリエイトURLを抜き出す
    Public Function Rakuten_GetAffiliateUrl(Url As String, Optional FlgPri As Boolean = True) As String
        ' With FlgPri True a non-Rakuten URL becomes "" before wrapping, so the result carries an
        ' empty pc value. Callers that already hold a final URL, such as SiteGet_SearchURL, pass
        ' False.
        If FlgPri = True Then
            Url = Rakuten_GetPrimitiveUrl(Url)
        End If

        Url = RAKUTEN_AFFILIATE_URL & RAKUTEN_AFFILIATE_ID & "/?pc=" & MyCom.UrlEncodeUtf8(Url)
        Return Url
    End Function


    '販売会社が自社かを返す
    Public Function Amazon_CheckSeller(Htm As String) As Boolean
        ' Any of the three fixed seller phrases is enough; each differs only in the tags around
        ' Amazon.co.jp, and InStr is case-sensitive, which is why the </a> and </A> forms are both
        ' listed.
        If InStr(1, Htm, "Amazon.co.jp</a></b> が販売、発送します。") OrElse InStr(1, Htm, "Amazon.co.jp</a> が") Then
            'ピエラニュートリション明色リップ3.5gのケース
            Return True
        End If

        If InStr(1, Htm, "Amazon.co.jp</A> が販売、発送します。") Then
            'ルースファンデーション4.5gのケース
            Return True
        End If

        If InStr(1, Htm, "Amazon.co.jp</span></a><span> が販売、発送します。") Then
            'Resalateface
            Return True
        End If

        Dim ptr As Integer = 1
        ' Last check: looks in the text following 販売元 up to the next </table> for
        ' ">Amazon.co.jp<"; if 販売元 is absent the result is False.
        Dim SellerList As String = MyStr.MidToken(ptr, Htm, "販売元", "</table>")
        If SellerList <> "" AndAlso InStr(1, SellerList, ">Amazon.co.jp<") Then
            Return True
        Else
            Return False
        End If
    End Function

    'リンクからアマゾンの商品ページURLを取得する
    Public Function Amazon_GetMerchantURL(Url As String, Optional MerchantID As String = "AN1VRQENFRJN5") As String
        ' A URL without ".amazon.co.jp" is returned as given. Otherwise the link is rebuilt from
        ' the ASIN with a fixed m parameter, so an empty ASIN still gives the rebuilt form with an
        ' empty product segment.
        Dim ret As String = Url
        Dim Asin As String

        If Url Like "*.amazon.co.jp*" Then
            Asin = Amazon_GetASIN(Url)
            ret = "https://www.amazon.co.jp/gp/product/" & Asin & "?m=AN1VRQENFRJN5"
        End If

        Return ret
    End Function

    'リンクからASINを抜き出す
    Public Function Amazon_GetASIN(Url As String) As String
        Dim Token() As String
        Dim Pos As Integer
        Dim Cnt As Integer
        Dim mt As MyStr.ENUM_MOJI_TYPE

        If Url Like "*//*.amazon.*" = False Then
            Return ""
        End If

        Url = MyWeb.UrlDecodeUTF8(Url)

        ' The decoded URL is split into tokens with "/?&" as the separator string; if no tokens
        ' come back the result is "".
        Token = MyStr.Get_Token(Url, "/?&", False, False, True, False, "(", ")", 1)
        If IsNothing(Token) Then
            Return ""
        End If

        '数字とラテン、半角記号のみの文字列を抜く
        mt = MyStr.ENUM_MOJI_TYPE.NUM_ALP_KIGOU
        For Cnt = 0 To UBound(Token)
            ' Every token for which Check_StrType's result shares a bit with NUM_ALP_KIGOU is set
            ' to "", so only the remaining tokens are candidates.
            If MyStr.Check_StrType(Token(Cnt)) And mt Then
                Token(Cnt) = ""
            End If
        Next Cnt

        ' Scanning from the end returns the last remaining token of exactly 10 characters, the
        ' value of LEAST_INTERVAL_SECOND, so for a path ending dp/<code>/ref the 10-character code
        ' wins over earlier tokens; with none the result is "".
        For Cnt = UBound(Token) To 0 Step -1
            If Len(Token(Cnt)) = LEAST_INTERVAL_SECOND Then
                Return Token(Cnt)
            End If
        Next Cnt
        Return ""
    End Function
End Module
