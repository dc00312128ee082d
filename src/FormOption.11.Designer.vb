Partial Class FormOption
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextSoundSuccess As TextBox
    Friend WithEvents PictureOrderTest_Amazon As PictureBox
    Friend WithEvents ButtonOrderTest_Amazon As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents TextTestPage_Amazon As TextBox
    Friend WithEvents ButtonBrowseTestPage_Amazon As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents tpPLUGIN As TabPage
    Friend WithEvents ListPlugin As ListBox
    Friend WithEvents TpOTHER As TabPage
    Friend WithEvents ButtonOrderTest_BicCamera As Button
    Friend WithEvents TextTestPage_BicCamera As TextBox
    Friend WithEvents ButtonBrowseTestPage_BicCamera As Button
    Friend WithEvents ButtonLookCart_BicCamera As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents ButtonOrderTest_Askul As Button
    Friend WithEvents TextTestPage_Askul As TextBox
    Friend WithEvents ButtonBrowseTestPage_Askul As Button
    Friend WithEvents ButtonLookCart_Askul As Button
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents ButtonOrderTest_Lohaco As Button
    Friend WithEvents TextTestPage_Lohaco As TextBox
    Friend WithEvents ButtonBrowseTestPage_Lohaco As Button
    Friend WithEvents ButtonLookCart_Lohaco As Button
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents ButtonOrderTest_YahooShopping As Button
    Friend WithEvents TextTestPage_YahooShopping As TextBox
    Friend WithEvents ButtonBrowseTestPage_YahooShopping As Button
    Friend WithEvents ButtonLookCart_YahooShopping As Button
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents ButtonOrderTest_Sofmap As Button
    Friend WithEvents TextTestPage_Sofmap As TextBox
    Friend WithEvents ButtonBrowseTestPage_Sofmap As Button
    Friend WithEvents ButtonLookCart_Sofmap As Button
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents ButtonOrderTest_YodobashiCamera As Button
    Friend WithEvents TextTestPage_YodobashiCamera As TextBox
    Friend WithEvents ButtonBrowseTestPage_YodobashiCamera As Button
    Friend WithEvents ButtonLookCart_YodobashiCamera As Button
    Friend WithEvents ButtonSoundPathAuth As Button
    Friend WithEvents ButtonPlayAlarmAuth As Button
End Class
