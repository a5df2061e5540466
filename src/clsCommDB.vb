Imports System.Data.OracleClient

Namespace clsCommDB

    '共通設定ファイル（INI\COMMON.xml）の内容
    Public Class XmlINI
        ''' <summary>
        ''' XmlSerializer maps each public field to an element of the same name in COMMON.xml. A
        ''' missing element leaves the field at its initial value, so string fields stay "" rather
        ''' than Nothing.
        ''' </summary>
        Public Xml会社 As Integer
        Public Xml店舗 As Integer
        Public Xml名称 As String = ""
        Public Xml端末 As Integer
        Public Xml端末名称 As String = ""
        Public Xml担当者 As Long
        Public Xml複数起動 As Integer
        Public Xmlオラクル As String = ""
        Public XmlCSV_READ_PATH As String = ""
        Public XmlCSV_READ_PATHLast As String = ""
        Public XmlCSV_READ_Last As Integer
        Public XmlCSV_WRITE_PATH As String = ""
        Public XmlCSV_WRITE_PATHLast As String = ""
        Public XmlCSV_WRITE_Last As Integer
        Public XmlEXCEL_PATH As String = ""
        Public XmlPDF_PATH As String = ""
        Public XmlLOG_PATH As String = ""
        Public XmlLOG As String = ""
        Public Xml端末Level As Integer
        Public Xml担当Level As Integer
        Public XmlメンテMode As Integer
        Public Xml実行チェック As Boolean
        Public XmlSuperPassWord As Integer
        Public XmlPrintNo As Integer
        Public Xml検索 As Integer
        Public Xml処理店舗 As Integer
        Public Xml週開始曜日 As Integer
        Public Xmlプリンター As String = ""
        Public Xml合計検証 As Integer
        Public Xml複数実行 As Integer
        Public Xml履歴実行 As Integer
        Public XmlMATE As Integer
        Public Xml発仕分配 As Integer
        Public Xml伝票変更Pass As Integer
        Public Xml伝票削除Pass As Integer
        Public Xml下代表示 As Integer
    End Class

    '------------------------------------------------------------------------------------------
    ' 共通設定とデータベース接続
    '------------------------------------------------------------------------------------------
    Public Class mclsCommDB
        ''' <summary>
        ''' The relative path is appended to mstrPATH. For example, "C:\App" gives
        ''' "C:\App\INI\COMMON.xml", so mstrPATH must have no trailing separator.
        ''' </summary>
        Public Const C_FILE_COMMON As String = "\INI\COMMON.xml"

        Public mstrPATH As String = ""
        Public Xml初期設定 As New XmlINI
        ''' <summary>
        ''' pfcDBOpen opens this connection, and pfcGetSysdate queries on it.
        ''' </summary>
        Public mcnnMate As New OracleConnection
        Public mcmdMate As New OracleCommand
        ''' <summary>
        ''' The date is kept as a yyyymmdd number and the time as hhmmss; for example, 14:05:09 is
        ''' stored as 140509.
        ''' </summary>
        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer

        '共通設定ファイルを読む（無い、読めない時は False）
        Public Function pfc共通開始(ByVal objArg As Object) As Boolean
            ' Any failure is caught and returns False: a missing file, a read error, or XML that
            ' does not match XmlINI. Xml初期設定 is replaced only after a complete deserialize, so on
            ' failure it keeps its previous object.
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlINI))
            Try
                ' The file is read as Shift_JIS, the same encoding psb共通終了 writes with, so the
                ' Japanese element names and values survive a round trip.
                Using sReader As New System.IO.StreamReader(mstrPATH & C_FILE_COMMON, System.Text.Encoding.GetEncoding("Shift_JIS"))
                    Xml初期設定 = DirectCast(serializer.Deserialize(sReader), XmlINI)
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        'データベース接続（失敗時は False）
        Public Function pfcDBOpen() As Boolean
            Try
                ' The connection string comes from Xmlオラクル, so pfc共通開始 must load the settings
                ' first. Opening an already open connection throws, which is also reported as
                ' False.
                mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
                mcnnMate.Open()
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        'データベースの日付・時刻
        Public Sub pfcGetSysdate()
            ' The query runs on mcnnMate, which must already be open. The values come from the
            ' database server's clock, not the local one.
            Dim cmd As New OracleCommand("select TO_CHAR(SYSDATE,'YYYYMMDD'), TO_CHAR(SYSDATE,'HH24MISS') from DUAL", mcnnMate)
            Using dr As OracleDataReader = cmd.ExecuteReader()
                ' If no row comes back, both fields keep their previous values.
                If dr.Read() Then
                    mintSYSDATE = CInt(dr.Item(0))
                    mintSYSDATE_Time = CInt(dr.Item(1))
                End If
            End Using
        End Sub

        '共通設定ファイルを書き戻す
        Public Sub psb共通終了()
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlINI))
            ' False means the file is overwritten, not appended, so the whole settings object is
            ' rewritten. Unlike pfc共通開始, this method catches no exceptions.
            Using sWriter As New System.IO.StreamWriter(mstrPATH & C_FILE_COMMON, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                serializer.Serialize(sWriter, Xml初期設定)
            End Using
        End Sub

    End Class

End Namespace
