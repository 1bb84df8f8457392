' Compacts an Access database file in place with DAO. The file named by pMdb in the AccdbPath
' folder is compacted into the work file wkS.mdb, which then replaces the original. It returns
' True on success, and False after a message box if the file is missing or any step throws.
Imports System.IO
Imports Microsoft.VisualBasic

Public Class clsSaiteki

    Public Function fSaiteki(ByVal pMdb As String) As Boolean
        Dim DbEng As New DAO.DBEngine
        Dim fromDbPath As String = ""

        Try

            'ファイルコピー
            fromDbPath = AccdbPath & "\"
            If File.Exists(fromDbPath & pMdb) = False Then
                MessageBox.Show("ファイルなし")
                Return False
            End If

            '圧縮するDBを圧縮し直す
            File.Delete(fromDbPath & "wkS.mdb")
            ' DAO's CompactDatabase will not write over an existing file, so the earlier delete of
            ' wkS.mdb must come first.
            DbEng.CompactDatabase(fromDbPath & pMdb _
                                   , fromDbPath & "wkS.mdb")

            File.Delete(fromDbPath & pMdb)
            File.Copy(fromDbPath & "wkS.mdb", fromDbPath & pMdb)
            File.Delete(fromDbPath & "wkS.mdb")

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "データベース最適化の失敗")
            Return False
        End Try

    End Function


End Class
