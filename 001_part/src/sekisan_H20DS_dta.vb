''' <summary>
''' The electronic-delivery code tables that FrmKanri* and FrmFolderADD show. Table names are the
''' database's; every column is text. The dialogs read rows only through their grids.
''' </summary>
Public Class sekisan_H20DS_dta
    Inherits DataSet

    ''' <summary>
    ''' Each property is set once, when the DataSet is built, by T, which adds the table to Tables
    ''' under its database name, so the property and Tables(name) give the same DataTable. Where the
    ''' name holds a hyphen, only the property name differs; TableName keeps the hyphen that the
    ''' adapters' bracketed queries use.
    ''' </summary>
    Public ReadOnly Property 地域コード1 As DataTable = T("地域コード1", "コード,都道府県")
    Public ReadOnly Property 地域コード2 As DataTable = T("地域コード2", "地域コード,市区町村,都道府県コード")
    Public ReadOnly Property _業務コード1_部門 As DataTable = T("業務コード1-部門", "部門コード,部門")
    Public ReadOnly Property _業務コード2_詳細部門 As DataTable = T("業務コード2-詳細部門", "部門コード,詳細部門コード,詳細部門")
    Public ReadOnly Property _業務コード3_業務段階 As DataTable = T("業務コード3-業務段階", "部門コード,詳細部門コード,業務段階コード,業務段階")
    Public ReadOnly Property _業務コード4_業務内容 As DataTable = T("業務コード4-業務内容", "部門コード,詳細部門コード,業務段階コード,業務内容コード,業務内容")
    Public ReadOnly Property 業務分野コード As DataTable = T("業務分野コード", "部門コード,詳細部門コード,業務段階コード,業務内容コード,業務対象コード,業務対象")
    Public ReadOnly Property _業務キー_分類 As DataTable = T("業務キー-分類", "分類")
    Public ReadOnly Property 業務キーワード As DataTable = T("業務キーワード", "分類,キーワード")
    Public ReadOnly Property _発注_大 As DataTable = T("発注-大", "大コード,大分類")
    Public ReadOnly Property _発注_中 As DataTable = T("発注-中", "大コード,中コード,中分類")
    Public ReadOnly Property _発注_小 As DataTable = T("発注-小", "大コード,中コード,小コード,小分類")
    Public ReadOnly Property 発注機関コード As DataTable = T("発注機関コード", "大コード,中コード,小コード,コード,細分類,表示名")
    Public ReadOnly Property 工種 As DataTable = T("工種", "工種ID,工種")
    Public ReadOnly Property 工法 As DataTable = T("工法", "コード,工法,工種ID")
    ''' <summary>
    ''' The 水系 tables are named with a full-width dash, unlike the ASCII hyphen of the 業務コード and 発注
    ''' tables. Their queries use the same character, so a lookup by name must keep it.
    ''' </summary>
    Public ReadOnly Property _水系_区分 As DataTable = T("水系－区分", "コード1,区分")
    Public ReadOnly Property _水系_種別 As DataTable = T("水系－種別", "コード1,コード2,種別")
    Public ReadOnly Property 水系路線名称 As DataTable = T("水系路線名称", "コード1,コード2,コード3,水系・路線名")
    Public ReadOnly Property 区分テーブル As DataTable = T("区分テーブル", "区分,区分ふりがな")
    ''' <summary>
    ''' These column names hold full-width parentheses, which is why the queries on this table put
    ''' them in brackets.
    ''' </summary>
    Public ReadOnly Property 積算テーブル As DataTable = T("積算テーブル", "工種（レベル２）,工種ふりがな,種別（レベル３）,種別ふりがな,細別（レベル４）,細別ふりがな")

    ''' <summary>
    ''' The names are split on commas and used exactly as written, with nothing trimmed, so a space
    ''' after a comma would become part of a column name. Tables.Add throws on a name already in the
    ''' DataSet. No primary key is set.
    ''' </summary>
    Private Function T(ByVal name As String, ByVal columns As String) As DataTable
        Dim table As DataTable = Tables.Add(name)
        For Each c As String In columns.Split(","c)
            table.Columns.Add(c, GetType(String))
        Next
        Return table
    End Function
End Class

Namespace sekisan_H20DS_dtaTableAdapters

    ''' <summary>
    ''' Runs one SELECT against the database My.Settings.sekisan_H20CS_dta names (SQLite; the Provider
    ''' part is ignored) into a table. Each ? takes the next value. The "未選択" and "非表示" the dialogs
    ''' pass for a level not yet picked equal no code, so such a query returns no rows.
    ''' </summary>
    Public Class CodeTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' With True, each fill replaces the table's rows. With False, rows are added to those
        ''' already there, and since T sets no primary key, a second fill of the same rows
        ''' duplicates them.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Values bind by position, the first to the first ?, so callers pass them in the order the
        ''' ? marks appear in the SQL. The result is Fill's count of rows added. If Fill throws, the
        ''' table has already been cleared and stays empty, and the Using block still disposes the
        ''' adapter and connection.
        ''' </summary>
        Protected Function Query(ByVal table As DataTable, ByVal sql As String, ByVal ParamArray values() As String) As Integer
            If ClearBeforeFill Then table.Clear()
            Using cn As New Mono.Data.Sqlite.SqliteConnection(My.Settings.sekisan_H20CS_dta), da As New Mono.Data.Sqlite.SqliteDataAdapter(sql, cn)
                For Each v As String In values
                    ' The parameters are unnamed, and each value is passed as the string given.
                    da.SelectCommand.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = v})
                Next
                ' Fill opens the closed connection itself and closes it when done, so the
                ' connection is never opened here.
                Return da.Fill(table)
            End Using
        End Function
    End Class

    ''' <summary>
    ''' The adapters without a WHERE list a whole table. The others return the rows under codes the
    ''' caller has already picked.
    ''' </summary>
    Public Class 地域コード1TableAdapter : Inherits CodeTableAdapter
        Public Function Fill(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT コード, 都道府県 FROM 地域コード1 ORDER BY コード")
        End Function
    End Class

    Public Class 地域コード2TableAdapter : Inherits CodeTableAdapter
        ''' <summary>
        ''' Returns the rows of one prefecture code. A code with no rows leaves the table empty, and
        ''' the result is 0.
        ''' </summary>
        Public Function Todou(ByVal t As DataTable, ByVal 都道府県コード As String) As Integer
            Return Query(t, "SELECT 地域コード, 市区町村, 都道府県コード FROM 地域コード2 WHERE 都道府県コード = ? ORDER BY 地域コード", 都道府県コード)
        End Function
    End Class

    Public Class 業務コード1_部門TableAdapter : Inherits CodeTableAdapter
        Public Function Fill(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT 部門コード, 部門 FROM [業務コード1-部門] ORDER BY 部門コード")
        End Function
    End Class

    Public Class 業務コード2_詳細部門TableAdapter : Inherits CodeTableAdapter
        ''' <summary>
        ''' Each deeper 業務コード level filters on every code above it, not only its parent's. A detail
        ''' code used under two departments thus stays apart: Gyoumu3 with ("1", "2") returns only
        ''' the stages under that department and detail pair.
        ''' </summary>
        Public Function Gyoumu2(ByVal t As DataTable, ByVal c1 As String) As Integer
            Return Query(t, "SELECT 部門コード, 詳細部門コード, 詳細部門 FROM [業務コード2-詳細部門] WHERE 部門コード = ? ORDER BY 詳細部門コード", c1)
        End Function
    End Class

    Public Class 業務コード3_業務段階TableAdapter : Inherits CodeTableAdapter
        Public Function Gyoumu3(ByVal t As DataTable, ByVal c1 As String, ByVal c2 As String) As Integer
            Return Query(t, "SELECT 部門コード, 詳細部門コード, 業務段階コード, 業務段階 FROM [業務コード3-業務段階] " &
                         "WHERE 部門コード = ? AND 詳細部門コード = ? ORDER BY 業務段階コード", c1, c2)
        End Function
    End Class

    Public Class 業務コード4_業務内容TableAdapter : Inherits CodeTableAdapter
        Public Function Gyoumu4(ByVal t As DataTable, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String) As Integer
            Return Query(t, "SELECT 部門コード, 詳細部門コード, 業務段階コード, 業務内容コード, 業務内容 FROM [業務コード4-業務内容] " &
                         "WHERE 部門コード = ? AND 詳細部門コード = ? AND 業務段階コード = ? ORDER BY 業務内容コード", c1, c2, c3)
        End Function
    End Class

    Public Class 業務分野コードTableAdapter : Inherits CodeTableAdapter
        Public Function Gyoumu5(ByVal t As DataTable, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String) As Integer
            Return Query(t, "SELECT 部門コード, 詳細部門コード, 業務段階コード, 業務内容コード, 業務対象コード, 業務対象 FROM 業務分野コード " &
                         "WHERE 部門コード = ? AND 詳細部門コード = ? AND 業務段階コード = ? AND 業務内容コード = ? ORDER BY 業務対象コード", c1, c2, c3, c4)
        End Function
    End Class

    Public Class 業務キー_分類TableAdapter : Inherits CodeTableAdapter
        Public Function Fill(ByVal t As DataTable) As Integer
            ' There is no ORDER BY, so the rows come in whatever order SQLite returns them. The
            ' same holds for 区分テーブル and the keyword query below.
            Return Query(t, "SELECT 分類 FROM [業務キー-分類]")
        End Function
    End Class

    Public Class 業務キーワードTableAdapter : Inherits CodeTableAdapter
        Public Function Gyoumu_K(ByVal t As DataTable, ByVal 分類 As String) As Integer
            ' Matches the class name exactly, so a 分類 value read from the 業務キー-分類 table finds its
            ' keywords.
            Return Query(t, "SELECT 分類, キーワード FROM 業務キーワード WHERE 分類 = ?", 分類)
        End Function
    End Class

    Public Class 発注_大TableAdapter : Inherits CodeTableAdapter
        Public Function Fill(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT 大コード, 大分類 FROM [発注-大] ORDER BY 大コード")
        End Function
    End Class

    Public Class 発注_中TableAdapter : Inherits CodeTableAdapter
        ''' <summary>
        ''' The 発注 levels cascade like the 業務コード ones: 中 by 大, 小 by 大 and 中, and the agency codes by
        ''' all three.
        ''' </summary>
        Public Function H_Chu(ByVal t As DataTable, ByVal 大 As String) As Integer
            Return Query(t, "SELECT 大コード, 中コード, 中分類 FROM [発注-中] WHERE 大コード = ? ORDER BY 中コード", 大)
        End Function
    End Class

    Public Class 発注_小TableAdapter : Inherits CodeTableAdapter
        Public Function H_Sho(ByVal t As DataTable, ByVal 大 As String, ByVal 中 As String) As Integer
            Return Query(t, "SELECT 大コード, 中コード, 小コード, 小分類 FROM [発注-小] WHERE 大コード = ? AND 中コード = ? ORDER BY 小コード", 大, 中)
        End Function
    End Class

    Public Class 発注機関コードTableAdapter : Inherits CodeTableAdapter
        Public Function H_sai(ByVal t As DataTable, ByVal 大 As String, ByVal 中 As String, ByVal 小 As String) As Integer
            Return Query(t, "SELECT 大コード, 中コード, 小コード, コード, 細分類, 表示名 FROM 発注機関コード " &
                         "WHERE 大コード = ? AND 中コード = ? AND 小コード = ? ORDER BY コード", 大, 中, 小)
        End Function
    End Class

    Public Class 工種TableAdapter : Inherits CodeTableAdapter
        Public Function Kousyu(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT 工種ID, 工種 FROM 工種 ORDER BY 工種ID")
        End Function
    End Class

    Public Class 工法TableAdapter : Inherits CodeTableAdapter
        Public Function Kouhou(ByVal t As DataTable, ByVal 工種ID As String) As Integer
            ' The methods of a construction type are filtered by the 工種ID read from the 工種 table.
            Return Query(t, "SELECT コード, 工法, 工種ID FROM 工法 WHERE 工種ID = ? ORDER BY コード", 工種ID)
        End Function
    End Class

    Public Class 水系_区分TableAdapter : Inherits CodeTableAdapter
        Public Function Fill(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT コード1, 区分 FROM [水系－区分] ORDER BY コード1")
        End Function
    End Class

    Public Class 水系_種別TableAdapter : Inherits CodeTableAdapter
        Public Function Sui_syubetu(ByVal t As DataTable, ByVal コード1 As String) As Integer
            ' The 水系 levels cascade too: 種別 by コード1, and route names by コード1 and コード2.
            Return Query(t, "SELECT コード1, コード2, 種別 FROM [水系－種別] WHERE コード1 = ? ORDER BY コード2", コード1)
        End Function
    End Class

    Public Class 水系路線名称TableAdapter : Inherits CodeTableAdapter
        Public Function Sui_Name(ByVal t As DataTable, ByVal コード1 As String, ByVal コード2 As String) As Integer
            Return Query(t, "SELECT コード1, コード2, コード3, [水系・路線名] FROM 水系路線名称 WHERE コード1 = ? AND コード2 = ? ORDER BY コード3", コード1, コード2)
        End Function
    End Class

    Public Class 区分テーブルTableAdapter : Inherits CodeTableAdapter
        Public Function Fill(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT 区分, 区分ふりがな FROM 区分テーブル")
        End Function
    End Class

    ''' <summary>
    ''' The LV queries list the distinct names of one level whose reading matches kana, a Jet LIKE
    ''' pattern such as [カ-ゴ]%; SQLite's GLOB takes the same bracket range once % becomes *.
    ''' </summary>
    Public Class 積算テーブルTableAdapter : Inherits CodeTableAdapter
        ''' <summary>
        ''' Each constant ends at the GLOB ?, so the methods can append an AND and an ORDER BY.
        ''' Because that ? comes first, kana is always the first value passed. DISTINCT applies to
        ''' the name and reading pair, so a name stored with two readings is listed twice.
        ''' </summary>
        Private Const Lv2 As String = "SELECT DISTINCT [工種（レベル２）], 工種ふりがな FROM 積算テーブル WHERE 工種ふりがな GLOB ?"
        Private Const Lv3 As String = "SELECT DISTINCT [種別（レベル３）], 種別ふりがな FROM 積算テーブル WHERE 種別ふりがな GLOB ?"
        Private Const Lv4 As String = "SELECT DISTINCT [細別（レベル４）], 細別ふりがな FROM 積算テーブル WHERE 細別ふりがな GLOB ?"

        ''' <summary>
        ''' SELECT * fills by column name. A database column that T did not declare is added to the
        ''' table by the adapter's default schema action.
        ''' </summary>
        Public Function Fill(ByVal t As DataTable) As Integer
            Return Query(t, "SELECT * FROM 積算テーブル")
        End Function
        ''' <summary>
        ''' A pattern of just "%" becomes "*", which matches every reading, so the whole distinct
        ''' level-2 list comes back.
        ''' </summary>
        Public Function LV2_ALL(ByVal t As DataTable, ByVal kana As String) As Integer
            Return Query(t, Lv2 & " ORDER BY 工種ふりがな", kana.Replace("%", "*"))
        End Function
        Public Function LV3_ALL(ByVal t As DataTable, ByVal 工種 As String, ByVal kana As String) As Integer
            ' The kana value is passed before 工種 because the GLOB ? comes before the AND ? in the
            ' SQL. Swapping them would match the reading against the name.
            Return Query(t, Lv3 & " AND [工種（レベル２）] = ? ORDER BY 種別ふりがな", kana.Replace("%", "*"), 工種)
        End Function
        ''' <summary>
        ''' Like LV3_ALL, but without the level-2 filter, so the matching 種別 of every 工種 are listed
        ''' together.
        ''' </summary>
        Public Function LV3_ALL2(ByVal t As DataTable, ByVal kana As String) As Integer
            Return Query(t, Lv3 & " ORDER BY 種別ふりがな", kana.Replace("%", "*"))
        End Function
        ''' <summary>
        ''' Same order as LV3_ALL: the pattern first, then the parent 種別 that the 細別 must belong to.
        ''' </summary>
        Public Function LV4_ALL(ByVal t As DataTable, ByVal 種別 As String, ByVal kana As String) As Integer
            Return Query(t, Lv4 & " AND [種別（レベル３）] = ? ORDER BY 細別ふりがな", kana.Replace("%", "*"), 種別)
        End Function
        ''' <summary>
        ''' All 細別 whose reading matches the pattern, across every 種別.
        ''' </summary>
        Public Function LV4_ALL2(ByVal t As DataTable, ByVal kana As String) As Integer
            Return Query(t, Lv4 & " ORDER BY 細別ふりがな", kana.Replace("%", "*"))
        End Function
    End Class

End Namespace
