' Builds the options form: after the designer creates its controls, the constructor gathers the
' numbered and per-shop controls into arrays so other code can reach them by index. It then widens
' the splitter to match the scaled font and sizes the form so its client area follows the
' splitter's left panel.
Option Strict On


Partial Public Class FormOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These flags start False in each new form and are neither read nor set by this constructor.
    ''' </summary>
    Private DoJustFocus As Boolean = False
    Private IsCancel As Boolean = False
    Private IsRemove As Boolean = False

    ''' <summary>
    ''' Initializes a new instance of the <see cref="FormOption"/> class.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windowsフォーム デザイナーで必要です。
        InitializeComponent()

        ' Each array's element order is its index, so reordering a list changes which control a
        ' given index reaches. The arrays are filled after InitializeComponent because the
        ' controls are Nothing until it runs.
        ButtonOK = {ButtonOK_0, ButtonOK_1, ButtonOK_2}
        ButtonCancel = {ButtonCancel_0, ButtonCancel_1, ButtonCancel_2}
        ButtonApply = {ButtonApply_0, ButtonApply_1, ButtonApply_2}
        ' The per-shop arrays here and below share one shop order, starting with Seven at index 0.
        ' ButtonCheckLogin is the exception: it starts at RakutenBooks, so its index 0 is not
        ' Seven.
        ButtonBrowseTestPage = {ButtonBrowseTestPage_Seven, ButtonBrowseTestPage_RakutenBooks, ButtonBrowseTestPage_Rakuten, ButtonBrowseTestPage_RakutenBic, ButtonBrowseTestPage_Amazon, ButtonBrowseTestPage_BicCamera, ButtonBrowseTestPage_YodobashiCamera, ButtonBrowseTestPage_Sofmap, ButtonBrowseTestPage_YahooShopping, ButtonBrowseTestPage_Lohaco, ButtonBrowseTestPage_Askul}
        ButtonCheckLogin = {ButtonCheckLogin_RakutenBooks, ButtonCheckLogin_Rakuten, ButtonCheckLogin_RakutenBic, ButtonCheckLogin_Amazon}
        ButtonOrderTest = {ButtonOrderTest_Seven, ButtonOrderTest_RakutenBooks, ButtonOrderTest_Rakuten, ButtonOrderTest_RakutenBic, ButtonOrderTest_Amazon, ButtonOrderTest_BicCamera, ButtonOrderTest_YodobashiCamera, ButtonOrderTest_Sofmap, ButtonOrderTest_YahooShopping, ButtonOrderTest_Lohaco, ButtonOrderTest_Askul}
        ButtonLookCart = {ButtonLookCart_Seven, ButtonLookCart_RakutenBooks, ButtonLookCart_Rakuten, ButtonLookCart_RakutenBic, ButtonLookCart_Amazon, ButtonLookCart_BicCamera, ButtonLookCart_YodobashiCamera, ButtonLookCart_Sofmap, ButtonLookCart_YahooShopping, ButtonLookCart_Lohaco, ButtonLookCart_Askul}
        ButtonSoundPlay = {ButtonPlayAlarmNotify, ButtonPlayAlarmSuccess, ButtonPlayAlarmAuth}
        ButtonSoundPath = {ButtonSoundPathNotify, ButtonSoundPathSuccess, ButtonSoundPathAuth}
        ButtonAccess = {ButtonAccess_Seven, ButtonAccess_RakutenBooks, ButtonAccess_Rakuten, ButtonAccess_RakutenBic, ButtonAccess_Amazon}
        ComboRakutenPayment = {ComboRakutenPayment_0, ComboRakutenPayment_1, ComboRakutenPayment_2, ComboRakutenPayment_3}
        RadioCond = {RadioCond_0, RadioCond_1, RadioCond_2}
        RadioAction = {RadioAction_0, RadioAction_1, RadioAction_2}
        RadioInterval = {RadioInterval_0, RadioInterval_1, RadioInterval_2, RadioInterval_3, RadioInterval_4, RadioInterval_5}
        RadioTourStyle = {RadioTourStyle_0, RadioTourStyle_1, RadioTourStyle_2, RadioTourStyle_3, RadioTourStyle_4, RadioTourStyle_5}
        TextTestPage = {TextTestPage_Seven, TextTestPage_RakutenBooks, TextTestPage_Rakuten, TextTestPage_RakutenBic, TextTestPage_Amazon, TextTestPage_BicCamera, TextTestPage_YodobashiCamera, TextTestPage_Sofmap, TextTestPage_YahooShopping, TextTestPage_Lohaco, TextTestPage_Askul}
        TextSound = {TextSoundNotify, TextSoundSuccess, TextSoundAuth}
        ' Indices 2 and 3 are Nothing, so Amazon sits at index 4 as in the five-element
        ' ButtonAccess. Any loop or lookup over this array must skip those two entries.
        UpDownTimeOut = {UpDownTimeOut_Seven, UpDownTimeOut_Rakuten, Nothing, Nothing, UpDownTimeOut_Amazon}
        LabelRakutenPayment = {LabelRakutenPayment_0, LabelRakutenPayment_1, LabelRakutenPayment_2, LabelRakutenPayment_3}
        TabPageShop = {tpSEVEN, tpRAKUTEN, tpAMAZON}

        MyCtr.Tab_AdjustEqualWidth(TabSite)
        Dim DeltaX = Me.Width - Me.ClientSize.Width
        ' Adding the frame width back makes the client area as wide as Panel1, less 3 pixels. With
        ' Panel1 at 500 and DeltaX at 16, Width becomes 513 and the client area 497. DeltaX has to
        ' be read before Width changes.
        ' The controls in the tabs were scaled by the font width against the designer's 6 (7 under Mono); Panel1 follows them.
        SplitContainerOption.SplitterDistance = CInt(SplitContainerOption.SplitterDistance * CurrentAutoScaleDimensions.Width / 6)
        ' As an example, a designer splitter of 500 at font width 7 becomes CInt(500 * 7 / 6) =
        ' 583. With DeltaX at 16, the form width becomes 583 + 16 - 3 = 596.
        Me.Width = SplitContainerOption.SplitterDistance + DeltaX - 3
    End Sub

End Class
