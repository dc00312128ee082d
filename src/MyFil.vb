Imports System.Runtime.InteropServices

''' <summary>
''' Gathers the program's file, folder, text, CSV, serialization and path helpers into one module.
''' Most helpers are independent, but a few pieces of state tie them together. m_FileName is the
''' default file name for OpenRead, OpenWrite and OpenAppend; File_Full sets it, and so do Path and
''' ParentPath whenever they get a non-empty argument. The Open* functions return a VB file number
''' from FreeFile, or -1 after ErrorHandler_FileOpen has shown its prompt, so the caller owns the
''' number and must FileClose it. Combine is built on ReadBinary, WriteBinary and WriteZero, and
''' MakeFolderAuto on OpenRead, OpenWrite, CleanFolder and MakeFolder. SaveToBinaryFile and
''' LoadFromBinaryFile, and likewise WriteCsvFromArray and ReadCsvToArray, are meant to be used as
''' matching pairs.
''' </summary>
Module MyFil

    '*********************************************************
    '*  メンバー関数
    '*
    '・Object設定
    '　Sub	File_SetObject()
    '
    '[ファイル編集]
    '　Sub	FileCopy()
    '　Sub	FileMove()
    '　Sub	FileDelete()
    '　Sub	FileRename()
    '　Sub	FileCombine()
    '
    '[ファイル操作]
    '　Function	FileOpen()
    '　Function	FileOpenRead()
    '　Function	FileOpenWrite()
    '　Function	FileOpenAppend()
    '　Function	FileReadBinary()			＜バイナリアクセスはメモリを食うので注意です＞
    '　Function	FileReadText()
    '　Function	FileReadCSV() As String(,)
    '　Function	FileReadToken()
    '　Function	FileWriteBinary()			＜バイナリアクセスはメモリを食うので注意です＞
    '　Function	FileWriteText()
    '　Function	FileWriteZero()
    '　Function	FileWriteCSV() As String(,)
    '
    '[クラスのセーブ・読み込み]
    '　Function LoadFromBinaryFile() As Object
    '　Sub SaveToBinaryFile(Obj As Object, FileName As String)
    '
    '[フォルダ編集]
    '　Sub	FolderMakeAuto()
    '　Sub	MakeFolder()
    '　Sub	CleanFolder()
    '　Function GetShortFileName() As String
    '　Function FileNameRight() As String
    '　Function FileVersion() As String
    '　Sub	LogAdd()
    '　Sub	LogReset()
    '　Sub	LogDisp()
    '　Sub	MakeNullFile()
    '
    '[ファイルリスト取得]
    '　Function FileGetList() As String()
    '　Function FolderGetList() As String()
    '　Function File1st() As String
    '
    '[パス分割]
    '　Function Path()
    '　Function PathApp() As String
    '　Function Name() As String
    '　Function Base() As String
    '　Function Ext() As String
    '　Function PathBase() As String
    '　Function ParentPath()
    '　Function Parent()

    '**********************************************************
    '*  メンバー変数
    '**********************************************************
    Private m_Object As Form            'グローバルオブジェクト（Object）
    '--------------------------------------------------------------------------------------
    'パス関連
    Private m_FileName As String        'グローバルフルパスファイル名
    ''' <summary>
    ''' MakeFolder reads this flag after each CreateDirectory call. When it is True, a message box
    ''' is shown even if the folder already existed, because CreateDirectory does not fail on an
    ''' existing folder.
    ''' </summary>
    Public TellMakeFolder As Boolean    'フォルダを作成したら知らせる？


    '**********************************************************
    '*  定数
    '**********************************************************
    Public Enum FileFuncFlags As UInteger
        ''' <summary>
        ''' These are operation codes for the wFunc field of SHFILEOPSTRUCT when it is passed to
        ''' SHFileOperation.
        ''' </summary>
        FO_MOVE = &H1
        FO_COPY = &H2
        FO_DELETE = &H3
        FO_RENAME = &H4
    End Enum

    ''' <summary>
    ''' These bits are OR-ed into SHFILEOPSTRUCT.fFlags, which is a Short, so each value has to fit
    ''' in 16 bits.
    ''' </summary>
    Public Enum FILE_OPERATION_FLAG As UShort
        FOF_MULTIDESTFILES = &H1
        FOF_SILENT = &H4
        FOF_RENAMEONCOLLISION = &H8
        FOF_NOCONFIRMATION = &H10
        FOF_ALLOWUNDO = &H40
        FOF_FILESONLY = &H80
        FOF_SIMPLEPROGRESS = &H100
        FOF_NOCONFIRMMKDIR = &H200
        FOF_NOERRORUI = &H400
        ''' <summary>
        ''' This is a combined value: &amp;H614 = &amp;H400 (FOF_NOERRORUI) + &amp;H200
        ''' (FOF_NOCONFIRMMKDIR) + &amp;H10 (FOF_NOCONFIRMATION) + &amp;H4 (FOF_SILENT).
        ''' </summary>
        FOF_DEFAULT = &H614
    End Enum

    ''' <summary>
    ''' OpenRead and OpenWrite use this to choose the VB open mode: Binary, or Input/Output for
    ''' TEXT.
    ''' </summary>
    Public Enum ENUM_FILE_TYPE
        BINARY = 0
        TEXT = 1
    End Enum

    '**********************************************************
    '*  型定義
    '**********************************************************
    <StructLayoutAttribute(LayoutKind.Sequential, Pack:=1)>
    Public Structure SHFILEOPSTRUCT

        ''' <summary>
        ''' The field order and Pack:=1 fix the layout that the marshaller builds for
        ''' SHFileOperation. Reordering or retyping any field changes what the shell reads.
        ''' </summary>
        Public hWnd As IntPtr
        Public wFunc As Integer

        ''' <summary>
        ''' The path strings are marshalled as pointers to UTF-16 strings, which matches the Unicode
        ''' entry point declared for SHFileOperation below.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPWStr)>
        Public pFrom As String

        <MarshalAs(UnmanagedType.LPWStr)>
        Public pTo As String

        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As IntPtr

        <MarshalAs(UnmanagedType.LPWStr)>
        Public lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' Every member is declared as a 32-bit Integer, including the ones that hold handles and
    ''' pointers.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure BROWSEINFO
        Public hWndOwner As Integer
        Public pIDLRoot As Integer
        Public pszDisplayName As Integer
        Public lpszTitle As Integer
        Public ulFlags As Integer
        Public lpfnCallback As Integer
        Public lParam As Integer
        Public iImage As Integer
    End Structure


    '**********************************************************
    '*  API関数
    '**********************************************************
    Private Declare Function GetWindowsDirectory Lib "kernel32.dll" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' These Declare functions bind the ANSI ("A") entry points. A String passed ByVal is
    ''' marshalled as a writable ANSI buffer, so the caller must pre-size it.
    ''' </summary>
    Private Declare Function GetSystemDirectory Lib "kernel32.dll" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Private Declare Function GetTempPath Lib "kernel32.dll" Alias "GetTempPathA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    Private Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias "SHGetPathFromIDList" (ByVal pidl As Integer, ByVal pszPath As String) As Integer
    Private Declare Sub SHAddToRecentDocs Lib "shell32.dll" Alias "SHAddToRecentDocs" (ByVal uFlag As Integer, ByVal pv As Integer)
    Private Const SHARD_PIDL As Integer = 1
    Private Const SHARD_PATH As Integer = 2
    Private Const BIF_RETURNONLYFSDIRS As Short = 1
    Private Const BIF_DONTGOBELOWDOMAIN As Short = 2
    ''' <summary>
    ''' GetShortFileName uses this as the length of the space-filled buffer it hands to the API.
    ''' </summary>
    Private Const MAX_PATH As Short = 260
    Private Declare Function SHBrowseForFolder Lib "shell32.dll" (ByRef lpbi As BROWSEINFO) As Integer
    Private Declare Function lstrcat Lib "kernel32.dll" Alias "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Integer

    ''' <summary>
    ''' This binds the Unicode entry point. The structure is passed by reference so the shell can
    ''' write fAnyOperationsAborted back.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="SHFileOperation", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Public Function SHFileOperation(<MarshalAs(UnmanagedType.Struct)> ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    End Function

    '*********************************************************
    '*  メンバー関数 [ Object設定 ]
    '*********************************************************
    '機能    : Objectを設定する。
    '引数    :　Objc（I)
    '戻り値  : ない

    Sub File_SetForm(ByVal Frm As Form)
        ' This stores the form in the same field that the Object_Renamed property reads and
        ' writes.
        m_Object = Frm
    End Sub

    '■ 関数　：FileCopy
    '───────────────────────────────────
    Sub CopyToFolder(ByRef File_a As String, ByRef Folder As String)
        ' The destination is created first, so a missing folder does not make each copy fail. The
        ' file-name part of File_a is used as a search pattern, so wildcards such as "C:\in\*.txt"
        ' copy every match. Each copy overwrites the target. A failed copy is swallowed, and the
        ' loop goes on to the next file.
        MyFil.MakeFolder(Folder)

        For Each strFile As String In System.IO.Directory.GetFiles(
                System.IO.Path.GetDirectoryName(File_a),
                System.IO.Path.GetFileName(File_a))
            Try
                My.Computer.FileSystem.CopyFile(strFile, System.IO.Path.Combine(Folder, System.IO.Path.GetFileName(strFile)), True)
            Catch ex As Exception
            End Try
        Next
    End Sub

    '■ 関数　：FileMove
    '───────────────────────────────────
    Sub MoveToFolder(ByRef File_a As String, ByRef Folder As String)
        ' This works like CopyToFolder, but it moves each matching file. Existing targets are
        ' overwritten, and a failed move is ignored, so the remaining files are still processed.
        MyFil.MakeFolder(Folder)

        For Each strFile As String In System.IO.Directory.GetFiles(
                System.IO.Path.GetDirectoryName(File_a),
                System.IO.Path.GetFileName(File_a))
            Try
                My.Computer.FileSystem.MoveFile(strFile, System.IO.Path.Combine(Folder, System.IO.Path.GetFileName(strFile)), True)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' This is a single-file copy that overwrites File_b. Unlike CopyToFolder, no wildcard is
    ''' expanded and errors reach the caller.
    ''' </summary>
    Sub Copy(ByRef File_a As String, ByRef File_b As String)
        My.Computer.FileSystem.CopyFile(File_a, File_b, True)
    End Sub
    '───────────────────────────────────

    Sub Move(ByRef File_a As String, ByRef File_b As String)
        ' This is a single-file move that overwrites File_b. Errors are not caught here.
        My.Computer.FileSystem.MoveFile(File_a, File_b, True)
    End Sub

    '■ 関数　：FileDelete
    '───────────────────────────────────
    Sub Delete(ByVal File_A As String)
        ' The file-name part is used as a pattern, so "C:\tmp\*.bak" deletes every match in
        ' C:\tmp. Each failed delete is ignored on its own, so one locked file does not stop the
        ' rest.
        For Each strFile As String In System.IO.Directory.GetFiles(
                System.IO.Path.GetDirectoryName(File_A),
                System.IO.Path.GetFileName(File_A))
            Try
                System.IO.File.Delete(strFile)
            Catch ex As Exception
            End Try
        Next
    End Sub

    '■ 関数　：FileRename
    '───────────────────────────────────
    Sub Rename(ByRef File_a As String, ByRef FileTo As String)
        ' RenameFile takes a bare new name, not a path, for its second argument. The catch only
        ' rethrows, so the caller sees the original exception.
        Try
            My.Computer.FileSystem.RenameFile(File_a, FileTo)
        Catch ex As Exception
            Throw

        End Try
    End Sub


    '　ファイル結合：FileCombine
    '　　（引数）File_A,File_B:結合元(2)　(実在せずとも良い)
    '　　　　　　File_T:結果 　           (上書き)
    '　　（戻り値）なし

    '■ 関数　：FileCombine
    '───────────────────────────────────
    Sub Combine(ByVal File_a As String, ByVal File_b As String, ByVal File_T As String)
        ' A missing or zero-length source is treated the same way: it stays Nothing and is
        ' skipped. There are four outcomes: both sources joined, only one of them copied, or, when
        ' neither has data, a zero-byte File_T. File_T is always overwritten.
        Dim strFileBuf_a() As Byte = Nothing
        Dim strFileBuf_b() As Byte = Nothing
        Dim intOfst As Integer
        Dim i As Integer

        '元データ読込み
        If System.IO.File.Exists(File_a) Then
            ' Zero-length files are skipped so that an empty source counts as absent instead of
            ' yielding an empty array.
            If 0 < FileLen(File_a) Then strFileBuf_a = MyFil.ReadBinary(File_a)
        End If
        If System.IO.File.Exists(File_b) Then
            If 0 < FileLen(File_b) Then strFileBuf_b = MyFil.ReadBinary(File_b)
        End If

        '格納用配列を拡張し、元データ格納
        If Not IsNothing(strFileBuf_a) Then
            If Not IsNothing(strFileBuf_b) Then
                ' For example, if a holds 3 bytes (UBound 2) and b holds 2 bytes (UBound 1):
                ' intOfst = 3, a is resized to UBound 4 (5 bytes), and b's bytes go to indexes 3
                ' and 4.
                intOfst = UBound(strFileBuf_a, 1) + 1
                ReDim Preserve strFileBuf_a(intOfst + UBound(strFileBuf_b, 1))
                For i = 0 To UBound(strFileBuf_b, 1)
                    strFileBuf_a(intOfst + i) = strFileBuf_b(i) '格納用配列を拡張し、元データを格納
                Next

                '書込み
                MyFil.WriteBinary(File_T, strFileBuf_a)
                Exit Sub

            Else
                '書込み
                MyFil.WriteBinary(File_T, strFileBuf_a)
                Exit Sub
            End If
        End If

        '格納用配列を拡張し、元データを格納
        If Not IsNothing(strFileBuf_b) Then
            '書込み
            MyFil.WriteBinary(File_T, strFileBuf_b)
        Else
            ' Neither source had data, so the result is an empty file created through OpenWrite
            ' and FileClose.
            MyFil.WriteZero(File_T)
        End If
    End Sub

    '*********************************************************
    '*  メンバー関数 [ ファイルオープン（汎用） ]
    '*********************************************************
    '機能    : ファイルをオープンする。
    '引数    : ファイル名　（Optional：「""」の場合直近のファイル)
    '　　　  : ファイルタイプ（Byte（BINARY, TXT)
    '          オフセット(ByRef Ofst as short) 例：FOHR_LINE1区切りタイトルだった場合2
    '戻り値  :(Integer )ファイルインデックス
    '備考    : ErrorHandler_FileOpen() を参照せよ

    '■ 関数　：FileOpen
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function OpenRead(Optional ByVal FileName As String = "", Optional ByRef FileType As ENUM_FILE_TYPE = ENUM_FILE_TYPE.BINARY, Optional ByRef Ofst As Short = 0) As Integer
        ' An empty FileName falls back to m_FileName. On success it returns an open VB file number
        ' positioned at the start; TEXT mode first skips Ofst lines. On any error it returns -1
        ' from ErrorHandler_FileOpen, after showing a prompt. The caller must FileClose the
        ' returned number.
        Dim intIDX As Integer
        Dim i As Integer

        If FileName = "" Then FileName = m_FileName

        '空いてるファイルインデックス取得
        intIDX = FreeFile()

        'エラー処理開始
        On Error GoTo ErrHandler_FileOpen

        '種別によって処理分岐
        Select Case FileType
            Case ENUM_FILE_TYPE.BINARY
                FileOpen(intIDX, FileName, OpenMode.Binary, OpenAccess.Read)    'ファイルオープン
                ' VB file positions are 1-based, so Seek to 1 is the first byte.
                Seek(intIDX, 1)
            Case ENUM_FILE_TYPE.TEXT
                FileOpen(intIDX, FileName, OpenMode.Input, OpenAccess.Read) 'ファイルオープン
                Seek(intIDX, 1)
                '頭出し
                For i = 0 To Ofst - 1
                    ' This skips header lines. For example, Ofst = 2 discards two lines, so the
                    ' next LineInput returns the third line. If the file has fewer lines, the read
                    ' fails and control goes to the error handler.
                    LineInput(intIDX)
                Next
        End Select

        'ファイルindexを返す
        Return intIDX

ErrHandler_FileOpen:
        Return ErrorHandler_FileOpen(FileName)
    End Function

    '■ 関数　：FileOpenWrite
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function OpenWrite(Optional ByRef FileName As String = "", Optional ByRef FileType As ENUM_FILE_TYPE = ENUM_FILE_TYPE.BINARY) As Integer
        Dim intIDX As Integer

        '空いてるファイルインデックス取得
        intIDX = FreeFile()

        ' An empty FileName falls back to m_FileName. FileName is ByRef, so the caller's variable
        ' receives that fallback value.
        If FileName = "" Then FileName = m_FileName

        '既存ファイルの削除
        On Error Resume Next
        ' The old file is removed first because Binary mode opens an existing file without
        ' truncating it. Without this, writing 10 bytes over a 100-byte file would leave the old
        ' last 90 bytes in place. A failed delete is ignored here, and the FileOpen below reports
        ' any real problem.
        If System.IO.File.Exists(FileName) Then
            Kill(FileName)
        End If
        On Error GoTo 0

        'エラー処理開始
        On Error GoTo ErrHandler_FileOpen

        '種別によって処理分岐
        Select Case FileType
            Case ENUM_FILE_TYPE.BINARY
                ' This opens the file in Binary mode with write access. After the delete above,
                ' the file starts empty.
                FileOpen(intIDX, FileName, OpenMode.Binary, OpenAccess.Write) 'ファイルオープン
            Case ENUM_FILE_TYPE.TEXT
                FileOpen(intIDX, FileName, OpenMode.Output, OpenAccess.Write) 'ファイルオープン
        End Select

        'ファイルindexを返す
        OpenWrite = intIDX
        ' This skips the handler label below, so a successful open returns the file number
        ' unchanged.
        Exit Function

ErrHandler_FileOpen:
        OpenWrite = ErrorHandler_FileOpen(FileName)
    End Function

    '■ 関数　：FileOpenAppend
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function OpenAppend(Optional ByRef FileName As String = "") As Integer
        Dim intIDX As Integer

        ' The file is opened at its end, so writes are added after the existing content. A missing
        ' file is created. The function returns the file number, or -1 on error.
        If FileName = "" Then FileName = m_FileName

        '空いてるファイルインデックス取得
        intIDX = FreeFile()

        'エラー処理開始
        On Error GoTo ErrHandler_FileOpen

        'ファイルオープン
        FileOpen(intIDX, FileName, OpenMode.Append, OpenAccess.Write)
        Return intIDX

ErrHandler_FileOpen:
        Return ErrorHandler_FileOpen(FileName)
    End Function

    '*********************************************************
    '*  メンバー関数 [ エラー処理（ファイルオープン関数共通）]
    '*********************************************************
    '機能    : エラー処理を行う
    '引数    :　ファイル名　（ 超重要 ）
    '戻り値  : -1
    Private Function ErrorHandler_FileOpen(ByRef FileName As String) As Short
        'エラー有るなら
        If Err.Number Then
            ' The codes are VB runtime errors: 55 means the file is already open and 76 means the
            ' path was not found. Any other code gets a generic message. Choosing Cancel runs
            ' Stop, which breaks into an attached debugger. When Err.Number is 0 no prompt is
            ' shown, and -1 is still returned.
            Select Case Err.Number
                Case 55
                    If MsgBox(FileName & " は、既に開かれています。", vbOKCancel + vbCritical) = vbCancel Then
                        Stop
                    End If
                Case 76
                    If MsgBox(FileName & " のパスが見つからないです。「書き込み時」", vbOKCancel + vbCritical) = vbCancel Then
                        Stop
                    End If
                Case Else
                    If MsgBox("#System Error for Write " & FileName & "!", vbOKCancel + vbCritical) = vbCancel Then Stop
            End Select
        End If
        ' -1 is never a valid FreeFile number, so callers can test for it.
        Return -1           'エラー時:-1を返す
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル読み込み関数（汎用）]
    '*********************************************************
    '機能    : ファイル読み込み
    '引数    : ファイルインデックス
    '　　　  : 読み込むデータ ※配列スカラー変数
    '戻り値  : 読み込んだデータ

    '■ 関数　：ReadFileGet_Byte
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function ReadFileGet_Byte(ByVal file_0 As Integer, ByVal Data() As Byte) As Byte()
        ' FileGet fills the passed array from the current position of the open file number. The
        ' array's length decides how many elements are read, so the caller must size it first. The
        ' same array object is returned.
        FileGet(file_0, Data)
        Return Data
    End Function

    '■ 関数　：ReadFileGet_Integer
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function ReadFileGet_Integer(ByVal file_0 As Integer, ByVal Data() As Integer) As Integer()
        FileGet(file_0, Data)
        Return Data
    End Function

    '■ 関数　：ReadFileGet_Long
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function ReadFileGet_Long(ByVal file_0 As Integer, ByVal Data() As Long) As Long()
        FileGet(file_0, Data)
        Return Data
    End Function

    '■ 関数　：ReadFileGet_Decimal
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function ReadFileGet_Decimal(ByVal file_0 As Integer, ByVal Data() As Decimal) As Decimal()
        FileGet(file_0, Data)
        Return Data
    End Function

    '■ 関数　：ReadFileGet_String
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Function ReadFileGet_String(ByVal file_0 As Integer, ByVal Data() As String) As String()
        FileGet(file_0, Data)
        Return Data
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル読み込み（汎用） ]
    '*********************************************************
    '機能    : ファイル読み込み
    '引数    : ファイル名
    '戻り値  :(Byte())ファイル全体のデータ
    '
    '参照：VB6 ベストプラクティス　p85
    ': ファイル全体をロードする場合に一度にロードする

    '■ 関数　：ReadBinary
    '───────────────────────────────────
    Public Function ReadBinary(ByRef FileName As String) As Byte()
        ' The whole file is loaded into one array sized to its length. CInt limits this to files
        ' under 2 GB. A zero-length file gives an empty array, since the upper bound is -1. A
        ' missing file throws.
        Dim FS As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim BinaryData(CInt(FS.Length - 1)) As Byte

        FS.Read(BinaryData, 0, BinaryData.Length)
        FS.Close()
        Return BinaryData
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル読み込み（文字データ） ]
    '*********************************************************
    '機能    : ファイル読み込み
    '引数    : ファイル名
    '　　　  : エンコード（System.Text.Encoding)　範囲の始（Ofst as short, Optional byRef FlgOsp as boolean='false')
    '戻り値  :(String)（ファイル・行）の読み込み
    '備考    : FlgOsp指定時は空行を除き、vbCrLfで改行する。

    '■ 関数　：ReadText
    '───────────────────────────────────
    Public Function ReadText(ByRef FileName As String, Optional Enc As System.Text.Encoding = Nothing,
                                 Optional ByRef Ofst As Short = 0, Optional ByRef FlgOsp As Boolean = False) As String
        Dim RStr As String
        Dim strStr As String
        Dim i As Integer

        RStr = ""

        ' The default encoding is Shift-JIS. Callers pass another Encoding for UTF-8 or other
        ' files.
        If Enc Is Nothing Then Enc = System.Text.Encoding.GetEncoding("Shift-JIS")

        'ストリームを開く
        Using fs As New System.IO.StreamReader(FileName, Enc)

            '頭出し
            If Ofst > 0 Then
                ' This skips Ofst leading lines before the text is collected.
                For i = 0 To Ofst - 1
                    fs.ReadLine()
                Next
            End If

            ' Without FlgOsp, the rest of the file is returned exactly as stored. With FlgOsp,
            ' empty lines are dropped and each kept line ends in vbCrLf. For example, "a\n\nb"
            ' gives "a" & vbCrLf & "b" & vbCrLf.
            If FlgOsp = False Then
                RStr = fs.ReadToEnd()
            Else
                While fs.EndOfStream = False
                    strStr = fs.ReadLine()
                    If strStr = "" Then
                    Else
                        ' Whitespace-only lines are kept, because only a line that is exactly ""
                        ' is dropped.
                        RStr = RStr & strStr & vbCrLf
                    End If
                End While
            End If

            fs.Close()
        End Using
        Return RStr
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル読み込み（トークン） ]
    '*********************************************************
    '機能    : ファイル読み込み
    '引数    : ファイル名
    '　　　  : エンコード（System.Text.Encoding)　範囲の始（Ofst as short)
    '           //コメントは除去（Optional byRef FlgWcm as boolean='false'）
    ':           （空白行は除く(false) |Optional byRef FlgWbl as boolean='false' |)
    '戻り値  :(String())（ファイル・行）の読み込み
    '備考    : 取り出し時に”vbCrLf"で改行されていること。
    Public Function ReadToken(Optional ByRef FileName As String = "", Optional Enc As System.Text.Encoding = Nothing,
                              Optional ByRef Ofst As Short = 0, Optional ByRef FlgWcm As Boolean = False,
                              Optional ByRef FlgWbl As Boolean = False) As String()
        ' A line counts as a comment only when its first two characters are "//". An indented "//"
        ' line is kept.
        Const CSN_COMMENT As String = "//"
        Dim strData() As String = Nothing
        Dim strStr As String
        Dim i As Integer

        If Enc Is Nothing Then Enc = System.Text.Encoding.GetEncoding("Shift-JIS")

        'ストリームを開く
        Using fs As New System.IO.StreamReader(FileName, Enc)

            '頭出し
            If Ofst > 0 Then
                For i = 0 To Ofst - 1
                    fs.ReadLine()
                Next
            End If

            ' With either flag set, lines are read one by one. FlgWcm drops comment lines and
            ' FlgWbl drops lines that are exactly "". If every line is dropped, strData stays
            ' Nothing and Nothing is returned.
            If FlgWcm Or FlgWbl Then
                While Not fs.EndOfStream
                    strStr = fs.ReadLine()
                    If FlgWcm Then
                        If Left(strStr, 2) = CSN_COMMENT Then
                        Else
                            If FlgWbl Then
                                If strStr = "" Then
                                Else
                                    MyArr.AddStr(strData, strStr)
                                End If
                            Else
                                MyArr.AddStr(strData, strStr)
                            End If
                        End If
                    Else
                        If FlgWbl Then
                            If strStr = "" Then
                            Else
                                MyArr.AddStr(strData, strStr)
                            End If
                        Else
                            MyArr.AddStr(strData, strStr)
                        End If
                    End If
                End While
            Else
                ' Without flags, the text is split only on vbCrLf, so a file that uses bare LF
                ' line ends comes back as one element.
                strData = Split(fs.ReadToEnd(), vbCrLf)
                ' A final line ending leaves an empty last element. For example, "a" & vbCrLf &
                ' "b" & vbCrLf splits into "a", "b" and "", and the "" is removed through
                ' MyArr.DelStr.
                If strData(UBound(strData)) = "" Then MyArr.DelStr(strData, UBound(strData))
            End If

            fs.Close()
        End Using

        Return strData
    End Function

    '[機能]:Csv読み込み
    '[引数]:　ファイル名;String
    '　　　　区切り文字;String
    'Usage : CsvToArray("c:¥test.txt", ",")
    '        ⇒　test.txt の内容が2次元配列で変換される。
    Public Function ReadCsvToArray(Optional ByVal FileName As String = "", Optional ByVal Dlm As String = ",", Optional Enc As System.Text.Encoding = Nothing) As String(,)
        ' The file is read twice. The first pass finds the widest row; the second fills an array
        ' indexed (column, row). ReDim Preserve can only grow the last dimension, which is why
        ' rows sit in the last dimension. An empty file returns Nothing.
        Dim strArr() As String = Nothing
        Dim max As Integer = 0
        Dim ix As Integer

        If IsNothing(Enc) Then Enc = System.Text.Encoding.GetEncoding("Shift-JIS")

        Using Parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName, Enc)
            Parser.TextFieldType = FileIO.FieldType.Delimited
            Parser.SetDelimiters(Dlm)
            Parser.HasFieldsEnclosedInQuotes = True

            Do While Parser.EndOfData = False
                '要素の最大数を更新
                strArr = Parser.ReadFields()
                ' For example, rows "a,b" and "c,d,e" give max = 3.
                max = Math.Max(max, UBound(strArr) + 1)
            Loop
            Parser.Close()
        End Using

        'リドアス
        Dim r(,) As String = Nothing
        ix = 0

        Using Parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName, Enc)
            Parser.TextFieldType = FileIO.FieldType.Delimited
            Parser.SetDelimiters(Dlm)
            Parser.HasFieldsEnclosedInQuotes = True

            Do While Parser.EndOfData = False
                strArr = Parser.ReadFields()
                'リドアス
                ReDim Preserve r(max - 1, ix)
                'ループし格納
                For i = 0 To UBound(strArr)
                    r(i, ix) = strArr(i)
                Next
                ix += 1
            Loop
            Parser.Close()
        End Using

        Return r
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル書込（汎用）]
    '*********************************************************
    '機能    : ファイル書込
    '引数    : ファイル名
    '　　　  : 書き込むデータ（Byte配列）

    '■ 関数　：WriteBinary
    '──────────────────────────────────────────────
    Public Sub WriteBinary(ByVal FileName As String, ByRef b() As Byte)
        ' FileMode.Create replaces any existing file, so the result holds exactly the bytes of b.
        Dim FS As New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)

        FS.Write(b, 0, b.Length)
        FS.Close()
    End Sub

    '*********************************************************
    '*  メンバー関数 [ ファイル書込（文字データ） ]
    '*********************************************************
    '機能    : ファイル書込
    '引数    : ファイル名
    '　　　  : 書き込むデータ
    '　　　  : エンコード（System.Text.Encoding)
    '戻り値  :
    'Usage:
    '　　　再書込する手間を省くため「追記」する方法もあるが
    '　　　関数化すると効率最悪な方法となる
    Public Sub WriteText(ByVal FileName As String, ByVal Txt As String, Optional Enc As System.Text.Encoding = Nothing)
        ' The default here is "Shift_JIS", which names the same encoding as the "Shift-JIS"
        ' defaults elsewhere. The file is overwritten, not appended to.
        If Enc Is Nothing Then Enc = System.Text.Encoding.GetEncoding("Shift_JIS")
        My.Computer.FileSystem.WriteAllText(FileName, Txt, False, Enc)
    End Sub

    '---書き込み
    '*********************************************************
    '*  メンバー関数 [ ファイル書込(ゼロバイト）]
    '*********************************************************
    '機能    : ゼロバイトのファイルを作成。
    '引数    : ファイル名
    '戻り値  :

    '■ 関数　：WriteZero
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Sub WriteZero(ByVal FileName As String)
        ' OpenWrite with its default Binary type deletes any existing file and opens an empty one.
        ' Closing it at once leaves a zero-byte file.
        Dim Idx As Integer
        Idx = OpenWrite(FileName)
        FileClose(Idx)
    End Sub

    '*********************************************************
    '*  メンバー関数 [ Csvファイル書込 ]
    '*********************************************************
    '機能    : Csvファイル（エクセルから見て）に書込
    '引数    : ファイル名
    '　　　  : 書き込むデータ ※2次元配列

    '■ 関数　：WriteCsvFromArray
    '──────────────────────────────────────────────
    Public Function WriteCsvFromArray(ByVal FileName As String, ByVal Chart(,) As String, Optional ByVal Dlm As String = ",") As Boolean
        ' The array is (column, row), the same orientation ReadCsvToArray returns, so output from
        ' one can be passed to the other. It returns True when the file is written and False if
        ' anything fails once the file is being opened.
        Dim j As Integer
        Dim i As Integer

        'データの修正
        Chart = CType(Chart.Clone(), String(,))
        For j = 0 To UBound(Chart, 2)
            For i = 0 To UBound(Chart, 1)
                ' Embedded quotes are doubled first, and then any cell containing a quote or the
                ' delimiter is wrapped in quotes. For example, He said "hi" becomes "He said
                ' ""hi""".
                Chart(i, j) = Replace(Chart(i, j), """", """""")
                If InStr(Chart(i, j), """") <> 0 OrElse InStr(Chart(i, j), Dlm) <> 0 Then
                    Chart(i, j) = """" & Chart(i, j) & """"
                End If
            Next
        Next
        On Error GoTo ErrHandler

        'ファイルオープン
        Dim sw As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.GetEncoding(932))
        Dim lineStr(0 To UBound(Chart, 1)) As String
        For j = 0 To UBound(Chart, 2)
            For i = 0 To UBound(Chart, 1)
                lineStr(i) = Chart(i, j)
            Next
            sw.WriteLine(Join(lineStr, Dlm))
        Next
        sw.Close()
        Return True
ErrHandler:
        ' On Error GoTo -1 clears the active error. Without it, the On Error Resume Next below
        ' would not apply inside this handler.
        On Error GoTo -1
        On Error Resume Next
        If sw IsNot Nothing Then sw.Close()
        Return False
    End Function

    '　オブジェクトのセーブ・ロード
    '　　（引数）Obj:マッピングさせるクラスobject　（戻り：クラス）
    '　　　　　　FileName：このクラスをSerializeしたいファイル名　 （上書き）
    '・クラスをSerializeしてバイナリファイルとして保存

    '■ 関数　：LoadFromBinaryFile
    '──────────────────────────────────────────────
    Public Function LoadFromBinaryFile(ByVal FileName As String) As Object
        ' The first two Int32 values of the file decide the format. The file is deserialized
        ' directly only when they are 256 and -256; any other pair means it is read through a
        ' DeflateStream. A file shorter than 8 bytes throws at the reads.
        Dim blnCmp As Boolean = False   '圧縮されてる？

        'ストリームを開く
        Using stERead_0 As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As New System.IO.BinaryReader(stERead_0)
            Dim n1 As Integer = br.ReadInt32
            Dim n2 As Integer = br.ReadInt32

            '圧縮されてる？
            If n1 <> 256 OrElse n2 <> -256 Then
                blnCmp = True
            End If
        End Using

        If blnCmp = False Then
            'ストリームを開く
            Using stERead_0 As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' Both paths install the same binder, so only the types it allows can be
                ' constructed from the file.
                bf.Binder = New SafeTypeBinder
                Dim obj As Object = bf.Deserialize(stERead_0)
                stERead_0.Close()
                Return obj
            End Using
        Else
            Dim obj As Object
            'ストリームを開く
            Using stERead_0 As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                ' This must match the compressed branch of SaveToBinaryFile, which writes the
                ' serialized object through a DeflateStream.
                Using stERead_1 As New System.IO.Compression.DeflateStream(stERead_0, System.IO.Compression.CompressionMode.Decompress)
                    Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    bf.Binder = New SafeTypeBinder
                    obj = bf.Deserialize(stERead_1)
                    stERead_1.Close()
                End Using
                stERead_0.Close()
            End Using
            Return obj
        End If
    End Function

    '■ クラス：SafeTypeBinder
    '──────────────────────────────────────────────
    '・ファイルから戻すのは、このプログラムの型と、Cookie が使う System.Net・System.Collections などの型だけ
    '　ほかの型は作らずに SerializationException にする
    Public Class SafeTypeBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' The type is resolved from the assembly-qualified name. It is accepted if it comes from
        ''' this program's assembly, is Object or CompareInfo, or has a namespace exactly equal to
        ''' "System.Net" or "System.Collections". Types in deeper namespaces such as
        ''' System.Collections.Generic do not pass the exact match. Any other type, or a name that
        ''' does not resolve, raises SerializationException.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            Dim Typ As Type = Type.GetType(typeName & ", " & assemblyName)
            If Typ IsNot Nothing AndAlso (Typ.Assembly Is GetType(SafeTypeBinder).Assembly OrElse Typ Is GetType(Object) OrElse
                    Typ Is GetType(Globalization.CompareInfo) OrElse Typ.Namespace = "System.Net" OrElse Typ.Namespace = "System.Collections") Then Return Typ
            Throw New System.Runtime.Serialization.SerializationException(typeName & " はファイルから読み込めません。")
        End Function
    End Class

    '■ 関数　：SaveToBinaryFile
    '──────────────────────────────────────────────
    Public Sub SaveToBinaryFile(ByVal Obj As Object, ByVal FileName As String, Optional ByVal FlgCmp As Boolean = False)
        ' Nothing produces no file at all, and any existing file is left untouched.
        If Obj Is Nothing Then Exit Sub
        ' The plain branch writes the raw BinaryFormatter stream, which LoadFromBinaryFile
        ' recognises by its leading values. FlgCmp True writes the same stream through Deflate.
        ' Any type saved here must pass SafeTypeBinder, or it cannot be loaded back.
        If FlgCmp = False Then
            'ストリームを開く
            Using ewrite As New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                bf.Serialize(ewrite, Obj)
                ewrite.Close()
            End Using
        Else
            '--------------------------------
            'ストリームを開く
            Using ewrite As New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                Using stEWrite_1 As New System.IO.Compression.DeflateStream(ewrite, System.IO.Compression.CompressionLevel.Optimal)
                    Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    bf.Serialize(stEWrite_1, Obj)
                    stEWrite_1.Close()
                End Using
                ewrite.Close()
            End Using
        End If
    End Sub

    '*********************************************************
    '*  メンバー関数 [ フォルダ編集 ]
    '*********************************************************
    '機能    : ステップバイステップで フォルダを作る
    '引数    :　ファイル名（rel）　ルートフォルダ名　
    '戻り値  : ない

    '■ 関数　：FolderMakeAuto
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Sub MakeFolderAuto(ByRef FileName As String, ByRef RootFolder As String)
        ' This builds a folder tree from an outline text file in which tab indentation gives
        ' depth. An entry followed by a line at the same or a shallower depth, or by "END",
        ' becomes a file holding a dummy line. An entry followed by a deeper line becomes a
        ' folder. RootFolder is emptied first if it exists.
        Dim RootIdx As Integer
        Dim FileIdx As Integer
        Dim strTitle As String
        Dim strTmpData() As String
        Dim strIdxData() As String
        Dim strFolder As String
        Dim intIndent As Integer
        Dim strCgText As String
        Dim strLine As String
        Dim intG2 As Integer
        Dim intI As Integer
        ' These are the circled numerals in order. The duplicate loop steps a trailing one to the
        ' next one in this string.
        Const IdxText As String = "①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳"

        '▼準備
        'ファイルオープン
        RootIdx = OpenRead(FileName, ENUM_FILE_TYPE.TEXT)

        '▼親フォルダのクリア
        If System.IO.Directory.Exists(RootFolder) Then CleanFolder(RootFolder)

        '▼リード
        strLine = LineInput(RootIdx)
        While EOF(RootIdx) = False
            'ラインデータ取り出し
            strTitle = MyStr.Replaces(strLine, "\,:,/,*,?,"",<,>,|", "￥,：,／,＊,？,"",＜,＞,｜", ",")
            strLine = LineInput(RootIdx)
            If strTitle = "" Then
            ElseIf Left(strTitle, 2) = "／／" Then
            Else
                'インデント取得
                intIndent = MyCom.Get_Indent(strTitle, vbTab)

                'トリム名称取得
                strCgText = MyStr.Get_Trim(strTitle)
                strTitle.Trim()

                ' Resizing to the current depth drops the deeper levels when the outline returns
                ' to a shallower entry. strTmpData then holds just the path from the root to this
                ' entry, and strIdxData keeps the names used at each level only until that level
                ' is left.
                ReDim Preserve strTmpData(intIndent)
                ReDim Preserve strIdxData(intIndent)

                Do
                    ' The loop runs until MyArr.HaveText returns -1 for the candidate name in this
                    ' depth's comma-joined list of used names.
                    If MyArr.HaveText(strIdxData(intIndent), strCgText, ",", 0) = -1 Then Exit Do

                    ' If the last character is a circled numeral, it is replaced by the next one
                    ' ("Doc①" becomes "Doc②"). Otherwise "①" is appended ("Doc" becomes "Doc①").
                    intG2 = InStr(1, IdxText, Right(strCgText, 1))  'ツメに指数があった場合
                    If intG2 Then
                        strCgText = Left(strCgText, Len(strCgText) - 1) & Mid(IdxText, intG2 + 1, 1)
                    Else
                        strCgText = strCgText & "①"
                    End If
                Loop
                ' Every entry after the first gets its running counter as a prefix. For example,
                ' with intI = 3, "Doc" becomes "3 Doc".
                strCgText = If(intI <> 0, Trim(intI) & " ", "") & strCgText

                strTmpData(intIndent) = strCgText
                ' The joined path covers depths 0 to intIndent. For example, with RootFolder
                ' "C:\R" and strTmpData {"A", "1 B"}, it gives "C:\R\A\1 B".
                strFolder = RootFolder & "\" & Join(strTmpData, "\")
                strIdxData(intIndent) = MyArr.AddText(strIdxData(intIndent), strCgText, ",")

                ' Depth is compared with the lookahead line. A next line that is not deeper, or is
                ' "END", makes this entry a leaf file; otherwise it becomes a folder.
                If intIndent >= MyCom.Get_Indent(strLine, vbTab) OrElse UCase(strLine) = "END" Then
                    FileIdx = OpenWrite(strFolder, ENUM_FILE_TYPE.TEXT)
                    PrintLine(FileIdx, "ElementDummy..")      'ダミー作成
                    FileClose(FileIdx)
                Else
                    'フォルダ作成
                    MakeFolder(strFolder)
                End If
                intI += 1
            End If
        End While

        'ファイルクローズ
        FileClose(RootIdx)
    End Sub

    '*********************************************************
    '*  メンバー関数 [ フォルダ編集 ]
    '*********************************************************
    '機能    : フォルダを作る
    '引数    :　フォルダ名
    '戻り値  : ない

    '■ 関数　：MakeFolder
    '───────────────────────────────────
    Public Sub MakeFolder(ByRef Folder As String)

        ' CreateDirectory creates every missing level at once and does not fail when the folder
        ' already exists. Any failure is swallowed, so callers get no error and must check
        ' existence themselves if it matters.
        Try '存在しない階層をまとめて生成
            My.Computer.FileSystem.CreateDirectory(Folder)
            If TellMakeFolder Then
                MsgBox("「 " & Folder & " 」フォルダを作成しました。", vbInformation)
            End If
        Catch ex As Exception

        End Try
    End Sub

    '*********************************************************
    '*  メンバー関数 [ フォルダやり直し ]
    '*********************************************************
    '機能    : フォルダを作り直す
    '引数    :　フォルダ名
    '戻り値  : ない

    '■ 関数　：CleanFolder
    '───────────────────────────────────
    Public Sub CleanFolder(ByRef Folder As String)
        ' Deletion is recursive. A missing folder throws here, which is why MakeFolderAuto checks
        ' Exists before calling.
        System.IO.Directory.Delete(Folder, True)
        ' This polls every 500 ms, pumping window messages, until the folder is reported gone. The
        ' folder is then recreated empty by MakeFolder.
        Do
            MyCom.WaitTime(500, False, True)
            System.Windows.Forms.Application.DoEvents()
        Loop While System.IO.Directory.Exists(Folder)
        MyFil.MakeFolder(Folder)
    End Sub

    '*********************************************************
    '*  メンバー関数 [ ファイル名置換処理 ]
    '*********************************************************
    '機能    : パスから8:3形式の短いファイル名を取得する
    '引数    :　パス
    '戻り値  :  8:3形式のファイル名
    Public Function GetShortFileName(ByVal Path As String) As String
        Dim strOut As String
        ' This is a buffer of MAX_PATH spaces for the ANSI API to write into.
        Dim strBuf As String = New String(" "c, MAX_PATH)

        'パス
        If Path = "" Then
            strOut = ""
        Else
            API.GetShortPathNameA(Path, strBuf, Len(strBuf))
            ' The result is cut at the first null character written by the API. If no null is
            ' present, for example because the call wrote nothing, the original path is returned.
            ' An empty path returns "" without calling the API.
            strOut = If(InStr(strBuf, vbNullChar) = 0, Path, Left(strBuf, InStr(strBuf, vbNullChar) - 1))
        End If

        Return strOut
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル名の禁止文字除去 ]
    '*********************************************************
    '機能    : ファイル名に使えない文字を取り除く
    '引数    :　ファイル名
    '戻り値  : ファイル名
    Public Function GetRightFileName(ByVal FileName As String) As String
        ' The forbidden characters are passed as a comma-separated list, with "," as the list
        ' separator.
        Return MyStr.Banishies(FileName, "\,/,:,*,?,"",<,>,|,", ",")
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイルバージョン文字列 ]
    '*********************************************************
    '機能    : バージョン文字列を返す
    '引数    :　フルパス
    '戻り値  : バージョン文字列

    '■ 関数　：GetFileVersion
    '───────────────────────────────────
    Public Function GetFileVersion(ByVal FileName As String) As String
        ' A missing file throws. A file without version information gives Nothing, not "".
        Return System.Diagnostics.FileVersionInfo.GetVersionInfo(FileName).FileVersion
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイル編集 ]
    '*********************************************************
    '機能    : ログファイルを追加する
    '引数    :　ファイル名（rel）　追加したい行
    '戻り値  : ない
    Public Sub LogAdd(Optional ByVal FileName As String = "", Optional ByVal Mes As String = "")
        ' An empty FileName means the default log, ログ.Log under MyCom.DataPath. LogReset and
        ' LogDisp use the same default.
        If FileName = "" Then FileName = MyCom.DataPath & "\ログ.Log"

        On Error Resume Next
        ' Each message is appended with vbCrLf, creating the file if needed. Errors are ignored so
        ' that logging never raises to the caller.
        My.Computer.FileSystem.WriteAllText(FileName, Mes & vbCrLf, True)
        On Error GoTo 0
    End Sub

    '■ 関数　：LogReset
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Sub LogReset(Optional ByVal FileName As String = "")
        ' The log file is deleted so that the next LogAdd starts a new file. A missing file or a
        ' failed delete is silently ignored.
        If FileName = "" Then FileName = MyCom.DataPath & "\ログ.Log"

        Try
            If System.IO.File.Exists(FileName) Then
                Kill(FileName)
            End If
        Catch ex As Exception

        End Try
    End Sub

    '■ 関数　：LogDisp
    '───────────────────────────────────
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Sub LogDisp(Optional ByVal FileName As String = "")
        If FileName = "" Then FileName = MyCom.DataPath & "\ログ.Log"
        ' The log file is opened through MySys.LaunchApplication_by_File.
        MySys.LaunchApplication_by_File(FileName, "", True, ProcessWindowStyle.Normal, False)
    End Sub

    '■ 関数　：MakeNullFile
    '───────────────────────────────────
    Public Sub MakeNullFile(ByRef FileName As String)
        ' This works the same way as WriteZero: OpenWrite deletes any existing file, and closing
        ' at once leaves it zero bytes.
        Dim Idx As Integer
        Idx = OpenWrite(FileName)
        FileClose(Idx)
    End Sub

    '*********************************************************
    '*  メンバー関数 [ ファイルリスト取得 ]
    '*********************************************************
    '機能    : 指定フルパス等からファイルリストを取得する
    '引数    : フォルダ名（abs）
    '　　　　:（Optional）検索パターン
    '　　　　:（Optional）サブフォルダ検索するか
    '　　　　:（Optional）フルパス返却名称するか （ファイル名のみにならない）
    '戻り値  : ファイルリスト(string配列)
    Public Function GetFileList(ByVal Folder As String, Optional ByRef Pattern As String = "*.*", Optional ByRef FlgSub As Boolean = False, Optional ByRef FlgPath As Boolean = True) As String()
        ' With FlgSub True, the search covers every subfolder.
        Dim Lst() As String = System.IO.Directory.GetFiles(Folder, Pattern, If(FlgSub, System.IO.SearchOption.AllDirectories, System.IO.SearchOption.TopDirectoryOnly))
        If FlgPath = False Then
            For i = 0 To UBound(Lst)
                ' With FlgPath False, the Folder text is removed and then any leading "\" is
                ' stripped. For example, Folder "C:\a" and file "C:\a\sub\x.txt" give "sub\x.txt".
                ' Replace is case-sensitive and removes every occurrence of Folder in the path.
                Lst(i) = Replace(Lst(i), Folder, "")
                If Lst(i).Substring(0, 1) = "\" Then Lst(i) = Lst(i).Substring(1)
            Next
        End If
        ' No matches returns Nothing, not an empty array. Callers must test for Nothing;
        ' GetFolderList, by contrast, returns the empty array.
        If Lst.Length <= 0 Then Return Nothing
        Return Lst
    End Function

    Public Function GetFolderList(ByVal Folder As String, Optional ByRef Pattern As String = "*", Optional ByRef FlgSub As Boolean = False, Optional ByRef FlgPath As Boolean = True) As String()
        ' Without FlgSub, only the direct subfolders are listed. With it, every nested folder is
        ' included.
        Dim Lst() As String = System.IO.Directory.GetDirectories(Folder, Pattern, If(FlgSub, System.IO.SearchOption.AllDirectories, System.IO.SearchOption.TopDirectoryOnly))
        If FlgPath = False Then
            For i = 0 To UBound(Lst)
                Lst(i) = Replace(Lst(i), Folder, "")
                If Lst(i).Substring(0, 1) = "\" Then Lst(i) = Lst(i).Substring(1)
            Next
        End If
        ' No matches returns an empty array here.
        Return Lst
    End Function

    '*********************************************************
    '*  メンバー関数 [ ファイルの存在チェック ]
    '*********************************************************
    '機能    : 一覧から最初に存在するファイル名を返す
    '引数    : リスト（ByRef Lst as string()）
    '戻り値  : 条件に合致したファイル名　（String)　なければ ""
    Public Function GetFile1st(ByRef List() As String) As String
        ' This returns the first entry that exists as a file, in list order, or "" if none does. A
        ' folder path never matches.
        Dim Idx As Integer
        For Idx = 0 To UBound(List)
            If System.IO.File.Exists(List(Idx)) Then Return List(Idx)
        Next
        Return ""
    End Function

    '*********************************************************
    '*  プロパティ [ パス分割 ]
    '*********************************************************
    Public Property File_Full() As String
        Get
            ' This is the shared default file name for the Open* functions. Path and ParentPath
            ' also overwrite it when given an argument.
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property

    Public ReadOnly Property Path(Optional ByVal FileName As String = "") As String
        Get
            ' A non-empty argument replaces m_FileName as a side effect, and this affects later
            ' Open* calls that rely on the default.
            If FileName <> "" Then m_FileName = FileName
            ' The last "\" is found by searching the reversed string. For example, "C:\a\b.txt"
            ' (10 characters) reversed finds "\" at position 6, so Left 10 - 6 = 4 gives "C:\a". A
            ' name with no "\" gives "".
            Dim intPos As Integer = InStr(1, StrReverse(m_FileName), "\", CompareMethod.Text)
            If intPos = 0 Then
                Return ""
            Else
                Return Left(m_FileName, Len(m_FileName) - intPos)
            End If
        End Get
    End Property

    Public ReadOnly Property PathApp() As String
        Get
            ' This is the same split as Path, but it never changes m_FileName. When the name has
            ' no folder part, it falls back to the application's directory.
            Dim intPos As Integer = InStr(1, StrReverse(m_FileName), "\", CompareMethod.Text)
            If intPos = 0 Then
                Return My.Application.Info.DirectoryPath
            Else
                Return Left(m_FileName, Len(m_FileName) - intPos)
            End If
        End Get
    End Property

    Public Function Name(ByVal FileName As String) As String
        ' This is the text after the last directory separator, including the extension.
        Return System.IO.Path.GetFileName(FileName)
    End Function

    Public Function Base(ByVal FileName As String) As String
        Try
            ' An exception from GetFileNameWithoutExtension is swallowed, and "" is returned
            ' instead.
            Return System.IO.Path.GetFileNameWithoutExtension(FileName)
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Function Ext(Optional ByVal FileName As String = "") As String
        ' The leading dot is removed, and only the last extension is kept. For example, "a.tar.gz"
        ' gives "gz" and a name without an extension gives "".
        Dim strExt As String = System.IO.Path.GetExtension(FileName)
        If Left(strExt, 1) = "." Then strExt = Right(strExt, Len(strExt) - 1)
        Return strExt
    End Function

    Public Function PathBase(ByVal FileName As String) As String
        ' This is the full path without its extension. For example, "C:\a\b.txt" gives "C:\a\b".
        Return System.IO.Path.GetDirectoryName(FileName) & "\" & System.IO.Path.GetFileNameWithoutExtension(FileName)
    End Function

    Public ReadOnly Property ParentPath(Optional ByVal FileName As String = "") As String
        Get
            ' Like Path, a non-empty argument replaces m_FileName. The result is the text before
            ' the last "\", or "" when there is none.
            If FileName <> "" Then m_FileName = FileName
            If InStr(1, m_FileName, "\") = 0 Then
                Return ""
            Else
                Return Left(m_FileName, Len(m_FileName) - InStr(1, StrReverse(m_FileName), "\"))
            End If
        End Get
    End Property

    Public ReadOnly Property Parent() As String
        Get
            If InStr(1, m_FileName, "\") = 0 Then
                Return ""
            Else
                ' Path("") is used so that m_FileName is not changed. For example, "C:\a\b.txt"
                ' gives Path "C:\a", the reversed search finds "\" at 2, and Right 1 gives "a".
                Dim intPos As Integer = InStr(1, StrReverse(Path("")), "\")
                Return If(intPos = 0, Path(""), Right(Path(""), intPos - 1))
            End If
        End Get
    End Property

    ''' <summary>
    ''' This reads and writes the same form field that File_SetForm assigns.
    ''' </summary>
    Public Property Object_Renamed() As Form
        Get
            Return m_Object
        End Get
        Set(ByVal value As Form)
            m_Object = value
        End Set
    End Property
End Module
