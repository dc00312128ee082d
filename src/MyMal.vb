Option Strict On
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports TalveBex.Valritia.Mail

Module MyMal

	'*********************************************************
	'*  メンバー関数 (メール / MailKit)
	'*
	'　Function	Send(Server, From, MailTo, Subject, Body, UseSSL, Attach, IsHtml, ErrorText) As String	成功で ""
	'　Function	Mail_JoinCommandLine(Address, AuthAccount, AuthPassword, AuthMethod) As String
	'　Sub	Mail_SplitCommandLine(CmdLine, Address, AuthAccount, AuthPassword, AuthMethod)
	'
	'　送信元文字列 ([OPTION] MAIL ADDRESS FROM) = アドレス|アカウント|パスワード|認証方式
	'　認証無しならアドレスだけ。項目内の % と | は %XX にする。
	'*********************************************************

	Private Const MAIL_SEP As String = "|"
	Private Const DEFAULT_PORT As Integer = 25
	Private Const DEFAULT_TIMEOUT As Integer = 20          '秒 (Program の既定 ":25:20")
	Private Const SSL_PORT As Integer = 465                 '接続時から SSL のポート

#Region "送信"
	''' <summary>
	''' Sends one mail. Server is "host:port:timeout" (timeout in seconds); From is the output of
	''' Mail_JoinCommandLine: with an account it authenticates, by the named method only
	''' (LOGIN / CRAM-MD5 / PLAIN) or, with no method, by the one MailKit chooses. UseSSL: SSL from
	''' the start on port 465, STARTTLS on other ports. MailTo may hold several addresses split by
	''' "," or ";". Attach "" = none, else a file path. Returns "" on success, else the error text,
	''' which also goes to ErrorText.
	''' </summary>
	Public Function Send(Server As String, From As String, MailTo As String, Subject As String, Body As String,
						 UseSSL As Boolean, Attach As String, IsHtml As Boolean, ByRef ErrorText As String) As String
		Dim Host As String = "", Port As Integer = DEFAULT_PORT, TimeOut As Integer = DEFAULT_TIMEOUT
		Dim Adr As String = "", Acc As String = "", Pw As String = "", Mth As String = ""

		ErrorText = ""
		Try
			Split_Server(Server, Host, Port, TimeOut)
			Mail_SplitCommandLine(From, Adr, Acc, Pw, Mth)

			Dim Msg As New MimeMessage()
			Msg.From.Add(MailboxAddress.Parse(Adr))
			Msg.To.AddRange(InternetAddressList.Parse(Replace(If(MailTo, ""), ";", ",")))
			Msg.Subject = If(Subject, "")

			Dim Bld As New BodyBuilder()
			If IsHtml Then
				Bld.HtmlBody = If(Body, "")
			Else
				Bld.TextBody = If(Body, "")
			End If
			If Attach <> "" Then Bld.Attachments.Add(Attach)
			Msg.Body = Bld.ToMessageBody()

			Using Cli As New SmtpClient()
				Cli.Timeout = TimeOut * 1000
				Dim Opt As SecureSocketOptions = SecureSocketOptions.None
				If UseSSL Then Opt = If(Port = SSL_PORT, SecureSocketOptions.SslOnConnect, SecureSocketOptions.StartTls)
				Cli.Connect(Host, Port, Opt)

				If Acc <> "" Then
					Select Case ToAuthMethod(Mth)
						Case SmtpAuthMethod.Login : Cli.Authenticate(New SaslMechanismLogin(Acc, Pw))
						Case SmtpAuthMethod.CramMd5 : Cli.Authenticate(New SaslMechanismCramMd5(Acc, Pw))
						Case SmtpAuthMethod.Plain : Cli.Authenticate(New SaslMechanismPlain(Acc, Pw))
						Case Else : Cli.Authenticate(Acc, Pw)           'MailKit に任せる
					End Select
				End If

				Cli.Send(Msg)
				Cli.Disconnect(True)
			End Using
		Catch ex As Exception
			ErrorText = ex.Message
			If ErrorText = "" Then ErrorText = ex.GetType().Name
		End Try
		Return ErrorText
	End Function

	' "host:port:timeout" を分ける。欠けた値・不正な値は既定値。
	Private Sub Split_Server(Server As String, ByRef Host As String, ByRef Port As Integer, ByRef TimeOut As Integer)
		Dim Prt() As String = Split(If(Server, ""), ":")
		Dim N As Integer
		Host = Trim(Prt(0))
		Port = DEFAULT_PORT
		TimeOut = DEFAULT_TIMEOUT
		If UBound(Prt) >= 1 AndAlso Integer.TryParse(Trim(Prt(1)), N) AndAlso N > 0 Then Port = N
		If UBound(Prt) >= 2 AndAlso Integer.TryParse(Trim(Prt(2)), N) AndAlso N > 0 Then TimeOut = N
		If Host = "" Then Throw New ArgumentException("送信メールサーバー(SMTP)が設定されていません。")
	End Sub
#End Region

#Region "送信元文字列"
	''' <summary>
	''' Joins the sender address with the auth account, password and method into the one string
	''' stored as [OPTION] MAIL ADDRESS FROM. The method is kept as "LOGIN", "CRAM-MD5" or "PLAIN";
	''' any other text (the combo's "認証無し") means no auth, and then only the address is kept.
	''' </summary>
	Public Function Mail_JoinCommandLine(Address As String, AuthAccount As String, AuthPassword As String, AuthMethod As String) As String
		Dim Mth As SmtpAuthMethod = ToAuthMethod(AuthMethod)
		If Mth = SmtpAuthMethod.None Then Return Escape(Address)
		Return String.Join(MAIL_SEP, {Escape(Address), Escape(AuthAccount), Escape(AuthPassword), AuthMethodText(Mth)})
	End Function

	''' <summary>
	''' Splits a string made by Mail_JoinCommandLine back into its parts. Missing parts are "".
	''' </summary>
	Public Sub Mail_SplitCommandLine(CmdLine As String, ByRef Address As String, ByRef AuthAccount As String, ByRef AuthPassword As String, ByRef AuthMethod As String)
		Dim Fld() As String = Split(If(CmdLine, ""), MAIL_SEP)
		Address = Unescape(Fld(0))
		AuthAccount = If(UBound(Fld) >= 1, Unescape(Fld(1)), "")
		AuthPassword = If(UBound(Fld) >= 2, Unescape(Fld(2)), "")
		AuthMethod = If(UBound(Fld) >= 3, AuthMethodText(ToAuthMethod(Fld(3))), "")
	End Sub

	' 認証方式の文字列 → SmtpAuthMethod (大文字小文字は無視、不明は None)
	Private Function ToAuthMethod(Txt As String) As SmtpAuthMethod
		Select Case UCase(Trim(If(Txt, "")))
			Case "LOGIN" : Return SmtpAuthMethod.Login
			Case "CRAM-MD5" : Return SmtpAuthMethod.CramMd5
			Case "PLAIN" : Return SmtpAuthMethod.Plain
			Case Else : Return SmtpAuthMethod.None
		End Select
	End Function

	' SmtpAuthMethod → 保存する文字列 (FormOption の ComboAuth の項目名)
	Private Function AuthMethodText(Mth As SmtpAuthMethod) As String
		Select Case Mth
			Case SmtpAuthMethod.Login : Return "LOGIN"
			Case SmtpAuthMethod.CramMd5 : Return "CRAM-MD5"
			Case SmtpAuthMethod.Plain : Return "PLAIN"
			Case Else : Return ""
		End Select
	End Function

	' 項目内の % と | を %XX に
	Private Function Escape(Txt As String) As String
		Return If(Txt, "").Replace("%", "%25").Replace(MAIL_SEP, "%7C")
	End Function

	Private Function Unescape(Txt As String) As String
		Return Txt.Replace("%7C", MAIL_SEP).Replace("%25", "%")
	End Function
#End Region

End Module
