Namespace Valritia.Mail

    ''' <summary>
    ''' SMTPの認証方法
    ''' </summary>
    Public Enum SmtpAuthMethod
        ''' <summary>
        ''' SMTP認証を行わない
        ''' </summary>
        None = 0

        ''' <summary>
        ''' プレーン認証
        ''' </summary>
        Plain = 1

        ''' <summary>
        ''' ログイン認証
        ''' </summary>
        Login = 2

        ''' <summary>
        ''' CRAM-MD5認証
        ''' </summary>
        CramMd5 = 3
    End Enum

End Namespace
