Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Global.ExControl

	'-------------------------------------------------------------------------------
	'WebBrowser に、POST データ・ヘッダ付きのナビゲート前イベントと、URL 付きの新規ウインドウイベントを加えたもの
	'イベントはブラウザ自身のイベントシンク (DWebBrowserEvents2) から上げる
	'-------------------------------------------------------------------------------
	Public Class ExWebBrowser
		Inherits WebBrowser

		Public Event NavigatingExtended As EventHandler(Of WebBrowserNavigatingExtendedEventArgs)
		Public Event NewWindowExtended As EventHandler(Of WebBrowserNewWindowExtendedEventArgs)

		Private Cookie As AxHost.ConnectionPointCookie
		Private Sink As ExWebBrowserEventSink

		Protected Overrides Sub CreateSink()
			MyBase.CreateSink()
			Try
				Sink = New ExWebBrowserEventSink(Me)
				Cookie = New AxHost.ConnectionPointCookie(ActiveXInstance, Sink, GetType(DWebBrowserEvents2))
			Catch
			End Try
		End Sub

		Protected Overrides Sub DetachSink()
			If Cookie IsNot Nothing Then Cookie.Disconnect() : Cookie = Nothing
			MyBase.DetachSink()
		End Sub

		Friend Sub OnNavigatingExtended(e As WebBrowserNavigatingExtendedEventArgs)
			RaiseEvent NavigatingExtended(Me, e)
		End Sub

		Friend Sub OnNewWindowExtended(e As WebBrowserNewWindowExtendedEventArgs)
			RaiseEvent NewWindowExtended(Me, e)
		End Sub
	End Class

	Public Class WebBrowserNavigatingExtendedEventArgs
		Inherits CancelEventArgs
		Public ReadOnly Url, Postdata, Headers As String
		Public Sub New(Url As String, Postdata As String, Headers As String)
			Me.Url = Url : Me.Postdata = Postdata : Me.Headers = Headers
		End Sub
	End Class

	Public Class WebBrowserNewWindowExtendedEventArgs
		Inherits CancelEventArgs
		Public ReadOnly Url As String
		Public Sub New(Url As String)
			Me.Url = Url
		End Sub
	End Class

	<ComImport(), Guid("34A715A0-6587-11D0-924A-0020AFC7AC4D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)>
	Public Interface DWebBrowserEvents2
		<DispId(250)> Sub BeforeNavigate2(<MarshalAs(UnmanagedType.IDispatch)> pDisp As Object, ByRef URL As Object, ByRef Flags As Object, ByRef TargetFrameName As Object, ByRef PostData As Object, ByRef Headers As Object, ByRef Cancel As Boolean)
		<DispId(273)> Sub NewWindow3(<MarshalAs(UnmanagedType.IDispatch)> ByRef ppDisp As Object, ByRef Cancel As Boolean, Flags As UInteger, bstrUrlContext As String, bstrUrl As String)
	End Interface

	<ClassInterface(ClassInterfaceType.None)>
	Public Class ExWebBrowserEventSink
		Inherits StandardOleMarshalObject
		Implements DWebBrowserEvents2

		Private ReadOnly Browser As ExWebBrowser

		Public Sub New(Browser As ExWebBrowser)
			Me.Browser = Browser
		End Sub

		Public Sub BeforeNavigate2(pDisp As Object, ByRef URL As Object, ByRef Flags As Object, ByRef TargetFrameName As Object, ByRef PostData As Object, ByRef Headers As Object, ByRef Cancel As Boolean) Implements DWebBrowserEvents2.BeforeNavigate2
			Dim Post As String = ""
			If TypeOf PostData Is Byte() Then Post = System.Text.Encoding.ASCII.GetString(CType(PostData, Byte()))
			Dim e As New WebBrowserNavigatingExtendedEventArgs(CStr(URL), Post, CStr(Headers))
			Browser.OnNavigatingExtended(e)
			Cancel = e.Cancel
		End Sub

		Public Sub NewWindow3(ByRef ppDisp As Object, ByRef Cancel As Boolean, Flags As UInteger, bstrUrlContext As String, bstrUrl As String) Implements DWebBrowserEvents2.NewWindow3
			Dim e As New WebBrowserNewWindowExtendedEventArgs(bstrUrl)
			Browser.OnNewWindowExtended(e)
			Cancel = e.Cancel
		End Sub
	End Class

End Namespace
