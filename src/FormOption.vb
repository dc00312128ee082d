'------------------------------------------------------------------------------------------

Imports System.Threading, System.Xml
Imports MimeKit
Imports MailKit.Net.Smtp

Imports ExControl.ExConvert
Imports ExControl.ExString
Imports ExControl.ExRegist
Imports ExControl.ExFile
Imports ExControl.ExColor
Imports ExControl.ExControl
Imports ExControl.ExIo

'----------------------------------------------------------------オプション・タスク・登録
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormOption
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the controls this option form works with. Individual designer-managed controls are
    ''' WithEvents fields. Related buttons, combo boxes, radio buttons, text boxes, numeric
    ''' selectors, labels and tab pages are also grouped in public arrays so they can be reached by
    ''' index. Six public browser strings and two private integers for window width and height
    ''' complete the list. None of these declarations has an initial value, so every array and
    ''' string starts as Nothing and must be assigned elsewhere in the partial class before use.
    ''' </summary>
    Friend WithEvents Label16 As Label
    Friend WithEvents TextSoundAuth As TextBox
    Friend WithEvents TextSoundNotify As TextBox
    ''' <summary>
    ''' WithEvents lets any method with a Handles clause for these buttons receive their events.
    ''' Assigning a different control to the field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ButtonAccess_Seven As Button
    Friend WithEvents ButtonAccess_RakutenBooks As Button
    Friend WithEvents ButtonAccess_Amazon As Button
    Friend WithEvents ButtonUserAgentDefault As Button
    Friend WithEvents TextUserAgent As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents ButtonUserAgentSample As Button
    Friend WithEvents ButtonAccess_RakutenBic As Button
    Friend WithEvents ButtonAccess_Rakuten As Button
    ''' <summary>
    ''' Being WithEvents, this check box can have its CheckedChanged event handled by name, and its
    ''' Checked state can also be read directly.
    ''' </summary>
    Friend WithEvents CheckAmazonExt As CheckBox

    '-------------------------------------------------------------------ボタン配列化
    Public ButtonOK As Button()                                                        'OKボタン
    ''' <summary>
    ''' The button arrays are declared without a size. Reading Length or indexing one before an
    ''' array is assigned throws NullReferenceException.
    ''' </summary>
    Public ButtonCancel As Button()                                                'キャンセルボタン
    Public ButtonApply As Button()                                                  '適用ボタン
    Public ButtonBrowseTestPage As Button()                             'テストページ参照ボタン
    Public ButtonCheckLogin As Button()                                     'ログインテストボタン
    Public ButtonOrderTest As Button()                                         '購入テストボタン
    Public ButtonLookCart As Button()                                            'カートをみるボタン
    Public ButtonSoundPlay As Button()                                         'サウンド再生ボタン
    Public ButtonSoundPath As Button()                                        'サウンドパス設定ボタン
    Public ButtonAccess As Button()                                                  'アクセスボタン
    '-------------------------------------------------------------------コンボボックス配列化
    Public ComboRakutenPayment As ComboBox()                 '決済方法コンボボックス
    '-------------------------------------------------------------------ラジオボタン
    Public RadioCond As RadioButton()                                             '価格帯ラジオボタン
    ''' <summary>
    ''' Putting radio buttons in an array does not make them mutually exclusive. In Windows Forms,
    ''' that comes only from sharing the same parent container.
    ''' </summary>
    Public RadioAction As RadioButton()                                        '動作ラジオボタン
    Public RadioInterval As RadioButton()                                     'インターバルラジオボタン
    Public RadioTourStyle As RadioButton()                                  'オプション自動巡回スタイルラジオボタン
    '-------------------------------------------------------------------テキストボックス配列化
    Public TextTestPage As TextBox()                                            'テストページTEXT
    ''' <summary>
    ''' Like the other control arrays, these text box arrays stay Nothing until they are assigned,
    ''' so any indexed access must happen after that.
    ''' </summary>
    Public TextSound As TextBox()                                                  'サウンドパスTEXT
    '-------------------------------------------------------------------NUD配列化
    Public UpDownTimeOut As NumericUpDown()                     'タイムアウトNUD
    '-------------------------------------------------------------------Label 配列化
    Public LabelRakutenPayment As Label()                             '決済方法ラベル
    '-----------------------------------------------------------------タブページ
    Public TabPageShop As TabPage()                                          'TAB PAGE SHOP
    '--------------------------------------------------------------------フォーカス
    '------------------------------------------------------------------キャンセル
    '--------------------------------------------------------------------タスク削除
    '-------------------------------------------------------------------ブラウザーたち
    Public BrowserIe As String                                                          'ブラウザーIE
    ''' <summary>
    ''' These String fields have no initializer and hold Nothing until set.
    ''' </summary>
    Public BrowserEd As String                                                       'ブラウザEDGE
    Public BrowserFf As String                                                            'ブラウザFIREFOX
    Public BrowserOp As String                                                    'ブラウザOPERA
    Public BrowserGc As String                                                      'ブラウザGOOGLE CHROME
    Public BrowserVv As String                                                    'ブラウザVIVALDI
    '------------------------------------------------------------------------てすと
    Dim WinSize_X As Integer                                                                      'ウィンドウ横長さ保持
    Dim WinSize_Y As Integer                                                                     'ウィンドウ縦長さ保持
End Class
