' Splits a binary file made of repeated records, each a 128-byte header followed by a body, into
' numbered files under pathPC\data. It then extracts each body through the external Unlha function
' into its own wk folder. ReadBynary counts the records in fcnt and returns that count, so the
' caller can then read folders wk1 to wkN. Each record's length comes from header bytes 36 to 47
' read as text.
Imports System.IO
Public Class clsKAITO
    '
    Public Declare Function Unlha Lib "UNLHA32.DLL" (ByVal hWnd As Integer, ByVal szCmdLine As String, ByVal Lpstr As String, ByVal wsize As Integer) As Integer

    Private filename As String
    Private Const headerLen As Integer = 128
    ''' <summary>
    ''' This is reset at the start of each call, so every call numbers its records from 1 and
    ''' returns its own count.
    ''' </summary>
    Dim fcnt As Integer

    '
    Public Function ReadBynary(ByVal inFile As String, pathPC As String) As Integer
        fcnt = 0
        '開くファイルを開く
        Dim inStream As System.IO.FileStream = New System.IO.FileStream _
            (inFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        Dim headerFileStream As System.IO.FileStream = Nothing
        Dim bData As Integer
        Dim mCount As Integer
        Dim cSize As String = ""
        Dim detailSize As Integer
        Dim path As String = ""
        Dim hfile As String = ""
        Try
        headerFileStream = New System.IO.FileStream _
            (pathPC & "\data\header1.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write)

        '1ファイルの終わりを検査
        For r As Integer = 0 To CInt(inStream.Length) - 1
            ' mCount is the 1-based position within the current record, and it restarts at 0 when
            ' it reaches detailSize, so the next byte begins a new header.
            mCount = mCount + 1
            If mCount <= headerLen Then    'ヘッダー抽出128バイト単位
                If mCount = 1 Then
                    ' The first record reuses header1.txt, which was opened before the loop; later
                    ' records close the previous file and open headerN.txt.
                    fcnt += 1
                    If fcnt > 1 Then
                        headerFileStream.Close()
                        hfile = pathPC & "\data\header" & fcnt.ToString & ".txt"
                        headerFileStream = New System.IO.FileStream _
                            (hfile, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                        cSize = ""
                    End If
                End If
                bData = inStream.ReadByte
                headerFileStream.WriteByte(bData)
                ' Bytes 36 to 47 (1-based) hold the record length as digit characters, and Val
                ' turns them into a number. For example, a field reading 1128 means a 128-byte
                ' header plus a 1000-byte body.
                If mCount >= 36 And mCount <= 47 Then     '36-47バイト目のデータサイズ設定
                    cSize = cSize & Chr(bData)
                End If
            Else
                If mCount = 129 AndAlso headerFileStream IsNot Nothing Then   'detail作成
                    detailSize = Val(cSize)
                    headerFileStream.Close()

                    hfile = pathPC & "\data\detail" & fcnt.ToString & ".lzh"
                    headerFileStream = New System.IO.FileStream _
                        (hfile, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                End If
                'detailは、128以降の
                bData = inStream.ReadByte
                headerFileStream.WriteByte(bData)
                ' detailSize counts from the record's first header byte, so the body ends at
                ' position detailSize and the next byte starts header number fcnt + 1.
                If mCount = detailSize Then mCount = 0

            End If
        Next

        Finally
            inStream.Close()
            If headerFileStream IsNot Nothing Then headerFileStream.Close()
        End Try

        ' Each record gets a wk folder named by its number before extraction, so Unlha has a
        ' target directory.
        For r As Integer = 1 To fcnt
            hfile = pathPC & "\data\wk\wk" & Str(r).Trim
            Directory.CreateDirectory(hfile)
        Next
        '展開処理
        For s As Integer = 1 To fcnt
            path = """" & pathPC & "\data\detail" & Str(s).Trim & ".lzh"" "
            hfile = """" & pathPC & "\data\wk\wk" & Str(s).Trim & "\"""
            ' The command line is "e" followed by the quoted archive path and the quoted target
            ' folder, which ends in a backslash.
            Call Unlha(0, "e " & path & hfile, Nothing, Nothing)
        Next

        Return fcnt

    End Function
End Class
