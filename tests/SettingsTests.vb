<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Settings and rules that every job rests on: SYSTEM.INI through the INI stand-in, the mail
' sender string of the options dialog, ASIN extraction and the logic expressions of MyArr.
Public Class SettingsTests

    <Fact>
    Public Sub IniValuesComeBackWithDefaultsForMissingKeys()
        Dim Ini As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".INI")
        MyCom.InitialPut("OPTION", "PROXY", "127.0.0.1:8080", Ini)
        MyCom.InitialPut("option", "TOUR STYLE", 3, Ini)
        MyCom.InitialPut("OPTION", "SOUND", True, Ini)
        MyCom.InitialPut("ACCOUNT", "名前", "日本語の値", Ini)
        Assert.Equal("127.0.0.1:8080", MyCom.InitialGet("Option", "proxy", "*:", Ini))
        Assert.Equal(3, MyCom.InitialGetInt("OPTION", "TOUR STYLE", 0, Ini))
        Assert.True(MyCom.InitialGetBool("OPTION", "SOUND", False, Ini))
        Assert.Equal("日本語の値", MyCom.InitialGet("ACCOUNT", "名前", "", Ini))
        Assert.Equal("*:", MyCom.InitialGet("OPTION", "MISSING", "*:", Ini))
        Assert.Equal(7, MyCom.InitialGetInt("NO SECTION", "X", 7, Ini))
        IO.File.Delete(Ini)
    End Sub

    <Fact>
    Public Sub MailSenderStringSplitsBackIntoItsParts()
        Dim Joined As String = MyMal.Mail_JoinCommandLine("shop@example.jp", "user|1", "p%ss", "CRAM-MD5")
        Dim Address As String = "", Account As String = "", Password As String = "", Method As String = ""
        MyMal.Mail_SplitCommandLine(Joined, Address, Account, Password, Method)
        Assert.Equal({"shop@example.jp", "user|1", "p%ss", "CRAM-MD5"}, {Address, Account, Password, Method})

        MyMal.Mail_SplitCommandLine(MyMal.Mail_JoinCommandLine("plain@example.jp", "", "", ""), Address, Account, Password, Method)
        Assert.Equal({"plain@example.jp", "", "", ""}, {Address, Account, Password, Method})
    End Sub

    <Fact>
    Public Sub AsinIsTakenFromAmazonProductUrlsOnly()
        Assert.Equal("B012345678", Site.Amazon_GetASIN("https://www.amazon.co.jp/dp/B012345678/ref=sr_1"))
        Assert.Equal("4087123456", Site.Amazon_GetASIN("https://www.amazon.co.jp/商品名/dp/4087123456"))
        Assert.Equal("", Site.Amazon_GetASIN("http://books.rakuten.co.jp/rb/17654321/"))
    End Sub

    <Fact>
    Public Sub LogicExpressionsHonourPrecedenceAndParentheses()
        Dim List() As String = {"a", "b"}
        Assert.True(MyArr.HaveStrLogic(List, "a&(c|b)"))
        Assert.False(MyArr.HaveStrLogic(List, "(a|c)&c"))
        Assert.True(MyArr.HaveStrLogic(List, "c&c|a"))
    End Sub
End Class
