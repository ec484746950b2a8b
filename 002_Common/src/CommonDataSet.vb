' 型付きデータセット（xsd から生成されるものの代わりに手で書いたもの）：画面と共通処理が使う表と列を定義する
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

''' <summary>
''' 共通データセット
''' </summary>
''' <remarks>
''' 表 X は、表の型 XDataTableDataTable と行の型 XDataTableRow で表す。TableName はデータセットのプロパティ名と同じ。
''' 文字列の列は既定値が空文字で、DBNull のときも空文字を返す。整数・真偽値の列は DBNull のとき 0 / False を返す。
''' </remarks>
<DesignerCategory("code"), ToolboxItem(True)>
Partial Public Class CommonDataSet
    Inherits DataSet

#Region "データセット"

    ''' <summary>
    ''' コンストラクタ（全ての表を作る）
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the table additions, so initialization-dependent work
        ' waits until all fourteen tables are present.
        BeginInit()
        DataSetName = "CommonDataSet"
        ' Fourteen tables are added, and each constructor sets its own TableName. The typed
        ' properties below look tables up by that name, so a table name and its property name must
        ' stay identical. Six of the tables, MaterialDataTable among them, have no typed property
        ' here and are reached through Tables with their name.
        Tables.Add(New IngredientInfoDataTableDataTable())
        Tables.Add(New RegulationDataTableDataTable())
        Tables.Add(New ProductDataTableDataTable())
        Tables.Add(New ErrorDataTableDataTable())
        Tables.Add(New CompoundingDataTableDataTable())
        Tables.Add(New ApplicationListDataTableDataTable())
        Tables.Add(New MaterialDataTableDataTable())
        Tables.Add(New UseCodeRegulationDataTableDataTable())
        Tables.Add(New UsePartDataTableDataTable())
        Tables.Add(New SubstanceDataTableDataTable())
        Tables.Add(New Norreza01PublishDataTableDataTable())
        Tables.Add(New Norreza01AuthorizerDataTableDataTable())
        Tables.Add(New Norreza01ClientDataTableDataTable())
        Tables.Add(New Norreza01ProductDataTableDataTable())
        EndInit()
    End Sub

    ''' <summary>成分情報</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property IngredientInfoDataTable() As IngredientInfoDataTableDataTable
        Get
            ' The lookup runs on every call. If no table has this name, Tables returns Nothing and
            ' CType passes Nothing through, so a mismatch shows up as a null reference at the
            ' caller rather than here.
            Return CType(Tables("IngredientInfoDataTable"), IngredientInfoDataTableDataTable)
        End Get
    End Property

    ''' <summary>規制情報</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property RegulationDataTable() As RegulationDataTableDataTable
        Get
            ' Returns the instance built in the constructor, so rows added through this property
            ' stay in this data set.
            Return CType(Tables("RegulationDataTable"), RegulationDataTableDataTable)
        End Get
    End Property

    ''' <summary>エラー情報</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ErrorDataTable() As ErrorDataTableDataTable
        Get
            Return CType(Tables("ErrorDataTable"), ErrorDataTableDataTable)
        End Get
    End Property

    ''' <summary>配合情報</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property CompoundingDataTable() As CompoundingDataTableDataTable
        Get
            Return CType(Tables("CompoundingDataTable"), CompoundingDataTableDataTable)
        End Get
    End Property

    ''' <summary>基本情報 Excel 出力：発行者</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Norreza01PublishDataTable() As Norreza01PublishDataTableDataTable
        Get
            ' The four Excel output tables are exposed the same way as the screen tables. Their
            ' row classes carry no typed properties, so their cells are filled by column index or
            ' name.
            Return CType(Tables("Norreza01PublishDataTable"), Norreza01PublishDataTableDataTable)
        End Get
    End Property

    ''' <summary>基本情報 Excel 出力：承認者</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Norreza01AuthorizerDataTable() As Norreza01AuthorizerDataTableDataTable
        Get
            Return CType(Tables("Norreza01AuthorizerDataTable"), Norreza01AuthorizerDataTableDataTable)
        End Get
    End Property

    ''' <summary>基本情報 Excel 出力：依頼者</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Norreza01ClientDataTable() As Norreza01ClientDataTableDataTable
        Get
            Return CType(Tables("Norreza01ClientDataTable"), Norreza01ClientDataTableDataTable)
        End Get
    End Property

    ''' <summary>基本情報 Excel 出力：製品</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Norreza01ProductDataTable() As Norreza01ProductDataTableDataTable
        Get
            Return CType(Tables("Norreza01ProductDataTable"), Norreza01ProductDataTableDataTable)
        End Get
    End Property

#End Region

#Region "共通部分"

    ''' <summary>
    ''' 型付きの表の共通部分
    ''' </summary>
    ''' <typeparam name="TRow">行の型</typeparam>
    Public MustInherit Class CommonDataTableBase(Of TRow As DataRow)
        Inherits TypedTableBase(Of TRow)

        ''' <summary>
        ''' 表名と列を定義する
        ''' </summary>
        ''' <param name="strTableName">表名</param>
        ''' <param name="strColumns">列（順番どおり）。「列名」は文字列（既定値は空文字）、「列名:N」は既定値なしの文字列、「列名:I」は整数、「列名:B」は真偽値（既定値は False）</param>
        Protected Sub New(ByVal strTableName As String, ByVal ParamArray strColumns() As String)
            ' The base constructor runs first, and TableName is set before any column exists.
            MyBase.New()
            TableName = strTableName
            ' BeginInit and EndInit bracket the column additions.
            BeginInit()
            For Each strColumn As String In strColumns
                ' A spec is split at the colon: "RowNo:I" gives RowNo and I, while "CAS番号" gives
                ' one part and takes the plain string case. Column names therefore cannot contain
                ' a colon, and any part after a second colon is ignored.
                Dim strSpec() As String = strColumn.Split(":"c)
                Dim dcColumn As DataColumn
                ' An unknown suffix such as X falls into Case Else and makes a string column with
                ' an empty default, the same as no suffix.
                Select Case If(strSpec.Length > 1, strSpec(1), String.Empty)
                    Case "I"
                        ' Integer columns get no default, so a new row holds DBNull until set.
                        ' GetInteger reads that as 0, and the IsXxxNull methods can tell the two
                        ' apart.
                        dcColumn = New DataColumn(strSpec(0), GetType(Integer))
                    Case "B"
                        dcColumn = New DataColumn(strSpec(0), GetType(Boolean))
                        ' Boolean columns start as False, so GetBoolean returns False both for a
                        ' new row and for DBNull.
                        dcColumn.DefaultValue = False
                    Case "N"
                        ' N makes a string column without a default. New rows hold DBNull, so
                        ' IsNull can show that a value was never set, which the empty-text default
                        ' would hide.
                        dcColumn = New DataColumn(strSpec(0), GetType(String))
                    Case Else
                        dcColumn = New DataColumn(strSpec(0), GetType(String))
                        ' Plain string columns start as empty text. New rows never hold DBNull in
                        ' them unless DBNull is stored explicitly or comes in with merged or
                        ' loaded data.
                        dcColumn.DefaultValue = String.Empty
                End Select
                ' Columns are added in argument order, which fixes their index. Code that copies
                ' rows by ItemArray or reads cells by position depends on that order. A repeated
                ' name throws when added.
                Columns.Add(dcColumn)
            Next
            EndInit()
        End Sub

        ''' <summary>
        ''' 行数
        ''' </summary>
        <Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also counts rows marked Deleted that have not been accepted yet.
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' 行（型付き）
        ''' </summary>
        ''' <param name="index">行番号</param>
        Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
            Get
                ' The cast holds for rows created by this table, because each subclass's
                ' NewRowFromBuilder creates TRow. An index outside 0 to Count − 1 throws from
                ' Rows.
                Return CType(Rows(index), TRow)
            End Get
        End Property

        Protected Overrides Function GetRowType() As Type
            ' Reports TRow to DataTable as this table's row type.
            Return GetType(TRow)
        End Function

    End Class

    ''' <summary>
    ''' 型付きの行の共通部分（プロパティ名＝列名）
    ''' </summary>
    Public MustInherit Class CommonDataRowBase
        Inherits DataRow

        Protected Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>文字列の列の値（DBNull は空文字）</summary>
        Protected Function GetString(<CallerMemberName> Optional ByVal strColumn As String = Nothing) As String
            ' CallerMemberName fills strColumn with the calling property's name, so the getter of
            ' CAS番号 reads column "CAS番号". Renaming a property without its column, or the reverse,
            ' makes this lookup throw ArgumentException.
            Dim objValue As Object = Me(strColumn)
            If IsDBNull(objValue) Then
                ' DBNull and empty text both read as empty text. Callers that need to tell them
                ' apart use the IsXxxNull methods.
                Return String.Empty
            End If
            Return CStr(objValue)
        End Function

        ''' <summary>整数の列の値（DBNull は 0）</summary>
        Protected Function GetInteger(<CallerMemberName> Optional ByVal strColumn As String = Nothing) As Integer
            Dim objValue As Object = Me(strColumn)
            If IsDBNull(objValue) Then
                ' Reading 0 for DBNull means an unset integer and a stored 0 look the same through
                ' the property.
                Return 0
            End If
            ' The column type limits stored values to Integer or DBNull, so this CInt only
            ' unboxes.
            Return CInt(objValue)
        End Function

        ''' <summary>真偽値の列の値（DBNull は False）</summary>
        Protected Function GetBoolean(<CallerMemberName> Optional ByVal strColumn As String = Nothing) As Boolean
            Dim objValue As Object = Me(strColumn)
            If IsDBNull(objValue) Then
                Return False
            End If
            Return CBool(objValue)
        End Function

        ''' <summary>列に値を設定する</summary>
        Protected Sub SetValue(ByVal objValue As Object, <CallerMemberName> Optional ByVal strColumn As String = Nothing)
            ' In a setter, CallerMemberName also gives the property's name, so the value goes to
            ' the column of the same name. DataRow converts the value to the column type, and a
            ' value that cannot be converted throws.
            Me(strColumn) = objValue
        End Sub

    End Class

#End Region

#Region "IngredientInfoDataTable"

    ''' <summary>
    ''' 成分情報（A_IngredientInfo の SPREAD に DataSource で結び付く。0～33 列は SPREAD の列、38～40 列は Excel 出力のセル結合フラグ、41 列は材質分類ID）
    ''' </summary>
    Public Class IngredientInfoDataTableDataTable
        Inherits CommonDataTableBase(Of IngredientInfoDataTableRow)

        Public Sub New()
            ' Column positions are as follows. 0 to 14 hold the hierarchy, part, material and
            ' substance texts, 15 the Boolean 任意報告物質該当, and 16 to 33 the regulation pairs. 34 to
            ' 36 are the three integers and 37 is NewFlg; 38 to 41 are as in the summary. 42 to 46
            ' are the five exemption integers, 47 to 55 the nine use codes, 56 to 77 the 22
            ' display conditions, 78 RowNo and 79 ConvertFlg. Inserting a name shifts every later
            ' index.
            MyBase.New("IngredientInfoDataTable", "階層名称", "階層員数", "部品名称", "部品員数", "材質用途", "材質分類記号", "材質名称", "材質質量", "材質単位",
                       "材質公的規格", "材質コメント", "物質群", "CAS番号", "含有率", "物質コメント", "任意報告物質該当:B", "LR01", "LR01_Inapplicability", "LR02",
                       "LR02_Inapplicability", "LR03", "ELV_Inapplicability", "LR04", "RoHS_Inapplicability", "LR05",
                       "LR05_Inapplicability", "LR06", "LR06_Inapplicability", "LR07", "LR07_Inapplicability", "IC01",
                       "IC01_Inapplicability", "IC02", "IC02_Inapplicability", "NewClassNo:I", "NewPartsNo:I", "NewQualiNo:I",
                       "NewFlg", "MargeFlg1", "MargeFlg2", "MargeFlg3", "材質分類ID", "ELV選択条件区分:I", "ELV適用除外期間:I", "RoHS選択条件区分:I",
                       "RoHS適用除外期間:I", "RoHS全カテゴリー:I", "LR01用途コード", "LR02用途コード", "EVL用途コード", "RoHS用途コード", "LR05用途コード", "LR06用途コード",
                       "LR07用途コード", "IC01用途コード", "IC02用途コード", "用途画面表示条件_01", "用途画面表示条件_02", "用途画面表示条件_03", "用途画面表示条件_04",
                       "用途画面表示条件_05", "用途画面表示条件_06", "用途画面表示条件_07", "用途画面表示条件_08", "用途画面表示条件_09", "用途画面表示条件_10", "用途画面表示条件_11",
                       "用途画面表示条件_12", "用途画面表示条件_13", "用途画面表示条件_14", "用途画面表示条件_15", "用途画面表示条件_16", "用途画面表示条件_17", "用途画面表示条件_18",
                       "用途画面表示条件_19", "用途画面表示条件_20", "用途画面表示条件_21", "用途画面表示条件_22", "RowNo:I", "ConvertFlg")
            ' 適用除外の期間・選択条件・カテゴリーは 0（未選択）で始まる（選択画面へ整数で渡すため）
            For Each strColumn As String In {"ELV選択条件区分", "ELV適用除外期間", "RoHS選択条件区分", "RoHS適用除外期間", "RoHS全カテゴリー"}
                ' The base constructor created these five Integer columns without a default, and
                ' this loop gives them 0. NewClassNo, NewPartsNo, NewQualiNo and RowNo keep no
                ' default and start as DBNull.
                Columns(strColumn).DefaultValue = 0
            Next
        End Sub

        Public Function NewIngredientInfoDataTableRow() As IngredientInfoDataTableRow
            ' NewRow only creates a detached row holding the column defaults. The row enters the
            ' table only when added to Rows.
            Return CType(NewRow(), IngredientInfoDataTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable calls this whenever it builds a row, which is what makes each row of this
            ' table an IngredientInfoDataTableRow.
            Return New IngredientInfoDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' IngredientInfoDataTable の行
    ''' </summary>
    Public Class IngredientInfoDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 階層名称() As String
            Get
                ' Like every property of this class, the getter and setter use the property's own
                ' name as the column name.
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 階層員数() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部品名称() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部品員数() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質用途() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質分類記号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質名称() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質質量() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質単位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質公的規格() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 材質コメント() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 物質群() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' A new row holds empty text here, not DBNull.
        ''' </summary>
        Public Property CAS番号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 含有率() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 物質コメント() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Boolean column with default False, and DBNull also reads False.
        ''' </summary>
        Public Property 任意報告物質該当() As Boolean
            Get
                Return GetBoolean()
            End Get
            Set(ByVal value As Boolean)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' LR01 to IC02 each sit next to their _Inapplicability partner in columns 16 to 33. ELV
        ''' and RoHS use LR03 and LR04 as their values.
        ''' </summary>
        Public Property LR01() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR01_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR02() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR02_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR03() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property ELV_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR04() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property RoHS_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR05() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR05_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR06() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR06_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR07() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR07_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IC01() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IC01_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IC02() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IC02_Inapplicability() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Returns 0 both for DBNull and for a stored 0, and IsNewClassNoNull tells them apart.
        ''' That check is True on a fresh row, because this column has no default.
        ''' </summary>
        Public Property NewClassNo() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property NewPartsNo() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property NewQualiNo() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' NewFlg and the three MargeFlg columns are strings, not Booleans, and start as empty
        ''' text.
        ''' </summary>
        Public Property NewFlg() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property MargeFlg1() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property MargeFlg2() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property MargeFlg3() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Column 41, the last index covered by the class summary.
        ''' </summary>
        Public Property 材質分類ID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Starts at 0 because the constructor sets that default. The other four exemption integers
        ''' below behave the same way.
        ''' </summary>
        Public Property ELV選択条件区分() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property ELV適用除外期間() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property RoHS選択条件区分() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property RoHS適用除外期間() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property RoHS全カテゴリー() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property LR01用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR02用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' The property and the column are both spelled EVL用途コード. The name lookup needs the two
        ''' spellings to stay identical.
        ''' </summary>
        Public Property EVL用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property RoHS用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR05用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR06用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property LR07用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IC01用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IC02用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' These are the twenty-two display condition columns, 56 to 77. They share their names
        ''' with the 22 columns of the substance table, so values line up when copied by column
        ''' name.
        ''' </summary>
        Public Property 用途画面表示条件_01() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_02() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_03() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_04() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_05() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_06() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_07() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_08() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_09() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_10() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_11() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_12() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_13() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_14() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_15() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_16() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_17() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_18() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_19() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_20() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_21() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_22() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Has no default, so it reads 0 on a fresh row until set.
        ''' </summary>
        Public Property RowNo() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Last column, index 79.
        ''' </summary>
        Public Property ConvertFlg() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

        ''' <summary>
        ''' True only when DBNull is stored. A new row holds empty text here, so this is False for
        ''' it, while CAS番号 reads empty in both cases.
        ''' </summary>
        Public Function IsCAS番号Null() As Boolean
            Return IsNull("CAS番号")
        End Function

        ''' <summary>
        ''' Same as above for LR01. The regulation string columns start as empty text, so these
        ''' checks are True only for DBNull that was stored explicitly or merged in.
        ''' </summary>
        Public Function IsLR01Null() As Boolean
            Return IsNull("LR01")
        End Function

        Public Function IsLR02Null() As Boolean
            Return IsNull("LR02")
        End Function

        Public Function IsLR03Null() As Boolean
            Return IsNull("LR03")
        End Function

        Public Function IsLR04Null() As Boolean
            Return IsNull("LR04")
        End Function

        Public Function IsLR05Null() As Boolean
            Return IsNull("LR05")
        End Function

        Public Function IsLR06Null() As Boolean
            Return IsNull("LR06")
        End Function

        Public Function IsLR07Null() As Boolean
            Return IsNull("LR07")
        End Function

        Public Function IsIC01Null() As Boolean
            Return IsNull("IC01")
        End Function

        Public Function IsIC02Null() As Boolean
            Return IsNull("IC02")
        End Function

        ''' <summary>
        ''' Unlike the string checks above, this is True for a freshly created row, since the column
        ''' has no default.
        ''' </summary>
        Public Function IsNewClassNoNull() As Boolean
            Return IsNull("NewClassNo")
        End Function

        Public Function IsNewPartsNoNull() As Boolean
            Return IsNull("NewPartsNo")
        End Function

        Public Function IsNewQualiNoNull() As Boolean
            Return IsNull("NewQualiNo")
        End Function

    End Class

#End Region

#Region "RegulationDataTable"

    ''' <summary>
    ''' 規制情報（A_Regulation の一覧。変換有無は未設定を DBNull で表す）
    ''' </summary>
    Public Class RegulationDataTableDataTable
        Inherits CommonDataTableBase(Of RegulationDataTableRow)

        Public Sub New()
            ' All columns are strings with empty defaults except these: 変換有無 (N) starts as DBNull,
            ' No, 並び順 and YN_SORT_FLG are integers that start as DBNull, and Visible is a Boolean
            ' that starts False.
            MyBase.New("RegulationDataTable", "規制エリアID", "規制新スキーム報告ID", "IEC報告ID", "規制情報", "規制CAS番号", "規制物質", "物質種別", "物質コード種別",
                       "閾値", "閾値分母", "分母", "報告用途", "報告用途_英", "使用用途分類", "規制含有判定", "規制含有率", "規制含有量", "単位", "規制使用用途", "規制使用部位",
                       "規制用途コード", "用途コードID", "規制種別ID", "規制コメント", "変換有無:N", "NewClass1", "NewClass2", "No:I", "並び順:I",
                       "YN_SORT_FLG:I", "Visible:B")
        End Sub

        Public Function NewRegulationDataTableRow() As RegulationDataTableRow
            ' Creates a detached row. Add it with AddRegulationDataTableRow.
            Return CType(NewRow(), RegulationDataTableRow)
        End Function

        Public Sub AddRegulationDataTableRow(ByVal row As RegulationDataTableRow)
            ' The row must come from this table's NewRegulationDataTableRow. Adding a row that
            ' belongs to another table throws, and so does adding the same row twice.
            Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RegulationDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' RegulationDataTable の行
    ''' </summary>
    Public Class RegulationDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 規制エリアID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制新スキーム報告ID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IEC報告ID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制CAS番号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制物質() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 物質種別() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 物質コード種別() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 閾値() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 閾値分母() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 分母() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 報告用途() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 報告用途_英() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 使用用途分類() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制含有判定() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制含有率() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制含有量() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 単位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制使用用途() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制使用部位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途コードID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別ID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制コメント() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Reads empty text both when unset and when set to empty text. Is変換有無Null tells the unset
        ''' case apart and is True for each new row.
        ''' </summary>
        Public Property 変換有無() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property NewClass1() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property NewClass2() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' No, 並び順 and YN_SORT_FLG all read 0 while unset.
        ''' </summary>
        Public Property No() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property 並び順() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property YN_SORT_FLG() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' False for a new row because of the column default.
        ''' </summary>
        Public Property Visible() As Boolean
            Get
                Return GetBoolean()
            End Get
            Set(ByVal value As Boolean)
                SetValue(value)
            End Set
        End Property

        ''' <summary>
        ''' These checks are True only after DBNull has been stored or loaded, since the columns
        ''' start as empty text.
        ''' </summary>
        Public Function Is規制新スキーム報告IDNull() As Boolean
            Return IsNull("規制新スキーム報告ID")
        End Function

        Public Function Is規制情報Null() As Boolean
            Return IsNull("規制情報")
        End Function

        Public Function Is規制CAS番号Null() As Boolean
            Return IsNull("規制CAS番号")
        End Function

        Public Function Is規制物質Null() As Boolean
            Return IsNull("規制物質")
        End Function

        Public Function Is物質種別Null() As Boolean
            Return IsNull("物質種別")
        End Function

        Public Function Is閾値分母Null() As Boolean
            Return IsNull("閾値分母")
        End Function

        Public Function Is報告用途Null() As Boolean
            Return IsNull("報告用途")
        End Function

        Public Function Is報告用途_英Null() As Boolean
            Return IsNull("報告用途_英")
        End Function

        Public Function Is使用用途分類Null() As Boolean
            Return IsNull("使用用途分類")
        End Function

        Public Function Is規制含有判定Null() As Boolean
            Return IsNull("規制含有判定")
        End Function

        Public Function Is規制含有率Null() As Boolean
            Return IsNull("規制含有率")
        End Function

        Public Function Is規制含有量Null() As Boolean
            Return IsNull("規制含有量")
        End Function

        Public Function Is単位Null() As Boolean
            Return IsNull("単位")
        End Function

        Public Function Is規制使用用途Null() As Boolean
            Return IsNull("規制使用用途")
        End Function

        Public Function Is規制使用部位Null() As Boolean
            Return IsNull("規制使用部位")
        End Function

        Public Function Is規制用途コードNull() As Boolean
            Return IsNull("規制用途コード")
        End Function

        Public Function Is用途コードIDNull() As Boolean
            Return IsNull("用途コードID")
        End Function

        Public Function Is規制種別IDNull() As Boolean
            Return IsNull("規制種別ID")
        End Function

        Public Function Is規制コメントNull() As Boolean
            Return IsNull("規制コメント")
        End Function

        ''' <summary>
        ''' The only check on this table that is True for a new row, because 変換有無 has no default.
        ''' </summary>
        Public Function Is変換有無Null() As Boolean
            Return IsNull("変換有無")
        End Function

    End Class

#End Region

#Region "ProductDataTable"

    ''' <summary>
    ''' 製品情報（XML 1 件につき 1 行）
    ''' </summary>
    Public Class ProductDataTableDataTable
        Inherits CommonDataTableBase(Of ProductDataTableRow)

        Public Sub New()
            ' Every column is a string with an empty default, so dates, paths and status values
            ' are all held as text.
            MyBase.New("ProductDataTable", "製品名依頼者情報", "製品品番依頼者情報", "製品名", "製品品番", "メーカ名", "質量", "質量単位", "シリーズ品名", "報告単位", "コメント",
                       "含有判定", "発行日", "改訂日", "改訂履歴", "取込XMLステータス", "XMLパス", "成分情報入力状況", "規制情報入力状況", "成分情報確定日時", "規制情報確定日時",
                       "統合バージョン", "IEC62474_DBバージョン", "エリア")
        End Sub

        Public Function NewProductDataTableRow() As ProductDataTableRow
            ' Creates a detached row. This table has no add helper, so callers add the row through
            ' Rows.
            Return CType(NewRow(), ProductDataTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProductDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' ProductDataTable の行
    ''' </summary>
    Public Class ProductDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 製品名依頼者情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 製品品番依頼者情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 製品名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 製品品番() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property メーカ名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 質量() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 質量単位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property シリーズ品名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 報告単位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property コメント() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 含有判定() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Dates are text. Is発行日Null below can be True only after DBNull has been stored or loaded.
        ''' </summary>
        Public Property 発行日() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 改訂日() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 改訂履歴() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 取込XMLステータス() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property XMLパス() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 成分情報入力状況() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制情報入力状況() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 成分情報確定日時() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制情報確定日時() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 統合バージョン() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property IEC62474_DBバージョン() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property エリア() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

        Public Function Is発行日Null() As Boolean
            Return IsNull("発行日")
        End Function

        Public Function Is改訂日Null() As Boolean
            Return IsNull("改訂日")
        End Function

    End Class

#End Region

#Region "ErrorDataTable"

    ''' <summary>
    ''' エラー情報（A_ContentsError に表示。ItemArray で行を写すので列の順番はどの表でも同じ）
    ''' </summary>
    Public Class ErrorDataTableDataTable
        Inherits CommonDataTableBase(Of ErrorDataTableRow)

        Public Sub New()
            ' エラーID は 5 列目（各画面の funcHasError が列番号 5 で読む）
            MyBase.New("ErrorDataTable", "種別", "画面名", "行番号", "項目ID", "項目名", "エラーID", "エラー内容", "FormID", "RowNo:I", "ColumnNo:I")
        End Sub

        ''' <summary>
        ''' The new row starts with empty texts, and with DBNull in RowNo and ColumnNo.
        ''' </summary>
        Public Function NewErrorDataTableRow() As ErrorDataTableRow
            Return CType(NewRow(), ErrorDataTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ErrorDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' ErrorDataTable の行
    ''' </summary>
    Public Class ErrorDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 種別() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 画面名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 行番号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 項目ID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 項目名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property エラー内容() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property FormID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' RowNo and ColumnNo are integers without a default, so they read 0 until set. 行番号 is a
        ''' separate text column.
        ''' </summary>
        Public Property RowNo() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property ColumnNo() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Declared last but stored at column index 5. The lookup goes by name, so the order of the
        ''' properties has no effect on where values land.
        ''' </summary>
        Public Property エラーID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

        ''' <summary>
        ''' True for a new row until a column number is set.
        ''' </summary>
        Public Function IsColumnNoNull() As Boolean
            Return IsNull("ColumnNo")
        End Function

    End Class

#End Region

#Region "CompoundingDataTable"

    ''' <summary>
    ''' 配合情報（A_Compounding の SPREAD に DataSource で結び付く。列の位置は enmCompoud と画面の列見出しに合わせる）
    ''' </summary>
    Public Class CompoundingDataTableDataTable
        Inherits CommonDataTableBase(Of CompoundingDataTableRow)

        Public Sub New()
            ' Ninety-three string columns, all starting as empty text. 出力状況_管理者 at index 7 has no
            ' typed property and is reached by name or index. The screen reads these columns by
            ' position, as the class summary says.
            MyBase.New("CompoundingDataTable", "ファイル名", "使用量", "報告単位", "員数", "対象エリア_管理者", "成分情報_管理者", "規制情報_管理者", "出力状況_管理者",
                       "統合バージョン_管理者", "整理番号_発行者", "作成日_発行者", "機関ID_発行者", "会社ID_発行者", "会社名_英_発行者", "会社名_ローカル_発行者", "部署名_英_発行者",
                       "部署名_ローカル_発行者", "役職_英_発行者", "役職_ローカル_発行者", "発行者名_英_発行者", "発行者名_ローカル_発行者", "emailアドレス_発行者", "電話番号_発行者",
                       "内線番号_発行者", "郵便番号_発行者", "国_発行者", "都道府県_英_発行者", "都道府県_ローカル_発行者", "市町村_英_発行者", "市町村_ローカル_発行者", "番地_英_発行者",
                       "番地_ローカル_発行者", "発行者コメント_英_発行者", "発行者コメント_ローカル_発行者", "承認日_承認者", "部署名_英_承認者", "部署名_ローカル_承認者", "役職_英_承認者",
                       "役職_ローカル_承認者", "承認者名_英_承認者", "承認者名_ローカル_承認者", "emailアドレス_承認者", "電話番号_承認者", "内線番号_承認者", "郵便番号_承認者", "国_承認者",
                       "都道府県_英_承認者", "都道府県_ローカル_承認者", "市町村_英_承認者", "市町村_ローカル_承認者", "番地_英_承認者", "番地_ローカル_承認者", "承認者コメント_英_承認者",
                       "承認者コメント_ローカル_承認者", "整理番号_依頼者", "依頼日_依頼者", "回答期限_依頼者", "伝達事項_依頼者", "機関ID_依頼者", "会社ID_依頼者", "会社名_英_依頼者",
                       "会社名_ローカル_依頼者", "部署名_英_依頼者", "部署名_ローカル_依頼者", "役職_英_依頼者", "役職_ローカル_依頼者", "依頼者名_英_依頼者", "依頼者名_ローカル_依頼者",
                       "emailアドレス_依頼者", "電話番号_依頼者", "内線番号_依頼者", "郵便番号_依頼者", "国_依頼者", "都道府県_英_依頼者", "都道府県_ローカル_依頼者", "市町村_英_依頼者",
                       "市町村_ローカル_依頼者", "番地_英_依頼者", "番地_ローカル_依頼者", "依頼者コメント_英_依頼者", "依頼者コメント_ローカル_依頼者", "製品名_製品情報", "製品品番_製品情報",
                       "メーカ名_製品情報", "質量_製品情報", "質量単位_製品情報", "シリーズ品名_製品情報", "コメント_製品情報", "含有総合判定_製品情報", "発行日_製品情報", "改定日_製品情報",
                       "改定履歴_製品情報", "新ファイル名")
        End Sub

        Public Function NewCompoundingDataTableRow() As CompoundingDataTableRow
            Return CType(NewRow(), CompoundingDataTableRow)
        End Function

        Public Sub AddCompoundingDataTableRow(ByVal row As CompoundingDataTableRow)
            ' As with the regulation table, only a detached row created by this table can be
            ' added, and only once.
            Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CompoundingDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' CompoundingDataTable の行
    ''' </summary>
    Public Class CompoundingDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' ファイル名 is column 0, and 新ファイル名 is the last column, index 92.
        ''' </summary>
        Public Property ファイル名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 使用量() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 報告単位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 員数() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 対象エリア_管理者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 成分情報_管理者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制情報_管理者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 統合バージョン_管理者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Issuer columns run from index 9 to 33, approver columns from 34 to 53, requester columns
        ''' from 54 to 80, and product columns from 81 to 91.
        ''' </summary>
        Public Property 整理番号_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 作成日_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 機関ID_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 会社ID_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 会社名_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 会社名_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部署名_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部署名_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 役職_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 役職_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 発行者名_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 発行者名_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property emailアドレス_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 電話番号_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 内線番号_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 郵便番号_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 国_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 都道府県_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 都道府県_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 市町村_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 市町村_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 番地_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 番地_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 発行者コメント_英_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 発行者コメント_ローカル_発行者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 承認日_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部署名_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部署名_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 役職_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 役職_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 承認者名_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 承認者名_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property emailアドレス_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 電話番号_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 内線番号_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 郵便番号_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 国_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 都道府県_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 都道府県_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 市町村_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 市町村_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 番地_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 番地_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 承認者コメント_英_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 承認者コメント_ローカル_承認者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 整理番号_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 依頼日_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 回答期限_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 伝達事項_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 機関ID_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 会社ID_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 会社名_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 会社名_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部署名_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 部署名_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 役職_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 役職_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 依頼者名_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 依頼者名_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property emailアドレス_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 電話番号_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 内線番号_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 郵便番号_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 国_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 都道府県_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 都道府県_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 市町村_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 市町村_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 番地_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 番地_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 依頼者コメント_英_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 依頼者コメント_ローカル_依頼者() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 製品名_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 製品品番_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property メーカ名_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 質量_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 質量単位_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property シリーズ品名_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property コメント_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 含有総合判定_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 発行日_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Spelled 改定日 and 改定履歴 here, while ProductDataTable uses 改訂日 and 改訂履歴. Copying between the
        ''' two tables by column name does not match these columns.
        ''' </summary>
        Public Property 改定日_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 改定履歴_製品情報() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 新ファイル名() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

    End Class

#End Region

#Region "ApplicationListDataTable"

    ''' <summary>
    ''' 用途（適用除外）一覧（M_USE_LIST の取得結果を Merge する。LANGUAGEFLAG は表示言語の用途名）
    ''' </summary>
    Public Class ApplicationListDataTableDataTable
        Inherits CommonDataTableBase(Of ApplicationListDataTableRow)

        Public Sub New()
            ' Thirty-nine string columns, all starting as empty text. Only 用途コード and 表示記号 have
            ' typed properties, and the rest are read through the indexer.
            MyBase.New("ApplicationListDataTable", "規制コード", "用途コード", "表示記号", "用途コード説明", "用途名英", "用途名日", "用途名中", "用途名予備１", "用途名予備２",
                       "用途名予備３", "適用除外区分", "HG", "CD", "PB", "CR", "PBB", "PBDE", "DEHP", "BBP", "DBP", "DIBP", "予備物質５", "予備物質６",
                       "予備物質７", "予備物質８", "予備物質９", "予備物質１０", "車両本体", "保守部品", "category", "発効日", "期限", "群コード", "グループ", "EC_Number",
                       "Sub_No", "備考", "登録日", "LANGUAGEFLAG")
        End Sub

        Public Function NewApplicationListDataTableRow() As ApplicationListDataTableRow
            Return CType(NewRow(), ApplicationListDataTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ApplicationListDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' ApplicationListDataTable の行
    ''' </summary>
    Public Class ApplicationListDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 表示記号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

        ''' <summary>
        ''' True only when DBNull is stored or merged in, since the column starts as empty text.
        ''' </summary>
        Public Function Is用途コードNull() As Boolean
            Return IsNull("用途コード")
        End Function

    End Class

#End Region

#Region "MaterialDataTable"

    ''' <summary>
    ''' 物質マスタ（M_SUBSTANCE の取得結果を Merge する）
    ''' </summary>
    Public Class MaterialDataTableDataTable
        Inherits CommonDataTableBase(Of MaterialDataTableRow)

        Public Sub New()
            ' Forty-four string columns. The substance dialog merges with
            ' MissingSchemaAction.Ignore, so query columns not named here are dropped. The dialog
            ' also sorts on CAS番号 and filters and binds the three name and group columns by name,
            ' so renaming any of them affects that screen.
            MyBase.New("MaterialDataTable", "物質コード種別", "CAS番号", "EC_NO", "物質名英", "物質名日", "物質名中", "物質名別名英", "物質名別名日", "物質名別名中",
                       "参考物質群名英", "参考物質群名日", "参考物質群名中", "規制種別_01", "規制種別_02", "規制種別_03", "規制種別_04", "規制種別_05", "規制種別_06",
                       "規制種別_07", "規制種別_08", "規制種別_09", "登録日", "用途画面表示条件_01", "用途画面表示条件_02", "用途画面表示条件_03", "用途画面表示条件_04",
                       "用途画面表示条件_05", "用途画面表示条件_06", "用途画面表示条件_07", "用途画面表示条件_08", "用途画面表示条件_09", "用途画面表示条件_10", "用途画面表示条件_11",
                       "用途画面表示条件_12", "用途画面表示条件_13", "用途画面表示条件_14", "用途画面表示条件_15", "用途画面表示条件_16", "用途画面表示条件_17", "用途画面表示条件_18",
                       "用途画面表示条件_19", "用途画面表示条件_20", "用途画面表示条件_21", "用途画面表示条件_22")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Rows merged into this table are built here too, which lets the substance dialog cast
            ' DataRowView.Row to MaterialDataTableRow.
            Return New MaterialDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' MaterialDataTable の行
    ''' </summary>
    Public Class MaterialDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Sort key and exact-match key in the substance dialog.
        ''' </summary>
        Public Property CAS番号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Only the English name has a property. The Japanese and Chinese names are read by column
        ''' name through RowFilter and the grid bindings.
        ''' </summary>
        Public Property 物質名英() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' 規制種別_01 to _09 are text columns at indices 12 to 20.
        ''' </summary>
        Public Property 規制種別_01() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_02() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_03() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_04() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_05() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_06() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_07() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_08() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別_09() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Indices 22 to 43. The names are shared with IngredientInfoDataTable columns 56 to 77.
        ''' </summary>
        Public Property 用途画面表示条件_01() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_02() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_03() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_04() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_05() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_06() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_07() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_08() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_09() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_10() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_11() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_12() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_13() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_14() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_15() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_16() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_17() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_18() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_19() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_20() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_21() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途画面表示条件_22() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

    End Class

#End Region

#Region "UseCodeRegulationDataTable"

    ''' <summary>
    ''' 用途コード規制（A_UseCodeRegulation の一覧。用途名・日付の列は表示前に外される）
    ''' </summary>
    Public Class UseCodeRegulationDataTableDataTable
        Inherits CommonDataTableBase(Of UseCodeRegulationDataTableRow)

        Public Sub New()
            ' Ten string columns. Per the summary, the name and date columns are removed before
            ' display, which shifts later positions. Code working on the displayed table should
            ' therefore read 法規制, 表示記号, 規制種別ID, 用途コード and 説明 by name.
            MyBase.New("UseCodeRegulationDataTable", "法規制", "表示記号", "用途名英", "用途名日", "用途名中", "発効日", "期限", "規制種別ID", "用途コード", "説明")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UseCodeRegulationDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' UseCodeRegulationDataTable の行
    ''' </summary>
    Public Class UseCodeRegulationDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Only these four columns have typed properties.
        ''' </summary>
        Public Property 法規制() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 表示記号() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 規制種別ID() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 用途コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

    End Class

#End Region

#Region "UsePartDataTable"

    ''' <summary>
    ''' 使用用途・使用部位（JGPSSI 600 行）
    ''' </summary>
    Public Class UsePartDataTableDataTable
        Inherits CommonDataTableBase(Of UsePartDataTableRow)

        Public Sub New()
            ' Six text columns; amounts and rates are held as strings too.
            MyBase.New("UsePartDataTable", "使用用途分類コード", "物質群分類No", "使用用途", "使用部位", "含有量", "最大均質材料含有率")
        End Sub

        Public Function NewUsePartDataTableRow() As UsePartDataTableRow
            ' Creates a detached row; the caller adds it through Rows.
            Return CType(NewRow(), UsePartDataTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UsePartDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' UsePartDataTable の行
    ''' </summary>
    Public Class UsePartDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property 使用用途分類コード() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 物質群分類No() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 使用用途() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 使用部位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 含有量() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 最大均質材料含有率() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

    End Class

#End Region

#Region "SubstanceDataTable"

    ''' <summary>
    ''' 化合物（JGPSSI 700 行）
    ''' </summary>
    Public Class SubstanceDataTableDataTable
        Inherits CommonDataTableBase(Of SubstanceDataTableRow)

        Public Sub New()
            ' 使用用途単位行 is the only integer column. It starts as DBNull and reads 0 until set.
            MyBase.New("SubstanceDataTable", "CASNo", "使用用途単位行:I", "使用用途", "使用部位", "化合物含有量")
        End Sub

        Public Function NewSubstanceDataTableRow() As SubstanceDataTableRow
            Return CType(NewRow(), SubstanceDataTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SubstanceDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' SubstanceDataTable の行
    ''' </summary>
    Public Class SubstanceDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property CASNo() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        ''' <summary>
        ''' Reads 0 both when unset and when 0 is stored.
        ''' </summary>
        Public Property 使用用途単位行() As Integer
            Get
                Return GetInteger()
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property
        Public Property 使用用途() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 使用部位() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property
        Public Property 化合物含有量() As String
            Get
                Return GetString()
            End Get
            Set(ByVal value As String)
                SetValue(value)
            End Set
        End Property

    End Class

#End Region

#Region "Norreza01PublishDataTable"

    ''' <summary>
    ''' 基本情報 Excel 出力：発行者（列の位置で値を入れる）
    ''' </summary>
    Public Class Norreza01PublishDataTableDataTable
        Inherits CommonDataTableBase(Of Norreza01PublishDataTableRow)

        Public Sub New()
            ' Twenty-six columns, index 0 整理番号 to 25 コメント_ローカル. Values are placed by index, so
            ' reordering these names changes which value lands in which column.
            MyBase.New("Norreza01PublishDataTable", "整理番号", "作成日", "承認日", "機関ID", "会社ID", "会社名_英", "会社名_ローカル", "部署名_英", "部署名_ローカル",
                       "役職_英", "役職_ローカル", "発行者名_英", "発行者名_ローカル", "emailアドレス", "電話番号", "内線番号", "郵便番号", "国", "都道府県_英", "都道府県_ローカル",
                       "市町村_英", "市町村_ローカル", "番地_英", "番地_ローカル", "コメント_英", "コメント_ローカル")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Norreza01PublishDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' Norreza01PublishDataTable の行
    ''' </summary>
    Public Class Norreza01PublishDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' No typed properties here; cells are read and written through the DataRow indexer.
            MyBase.New(rb)
        End Sub

    End Class

#End Region

#Region "Norreza01AuthorizerDataTable"

    ''' <summary>
    ''' 基本情報 Excel 出力：承認者（列の位置で値を入れる）
    ''' </summary>
    Public Class Norreza01AuthorizerDataTableDataTable
        Inherits CommonDataTableBase(Of Norreza01AuthorizerDataTableRow)

        Public Sub New()
            ' Seventeen columns, with the two 承認者名 columns first. The approval date is not here;
            ' it is index 2 of the issuer table.
            MyBase.New("Norreza01AuthorizerDataTable", "承認者名_英", "承認者名_ローカル", "部署名_英", "部署名_ローカル", "役職_英", "役職_ローカル", "emailアドレス",
                       "電話番号", "内線番号", "郵便番号", "国", "都道府県_英", "都道府県_ローカル", "市町村_英", "市町村_ローカル", "番地_英", "番地_ローカル")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Norreza01AuthorizerDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' Norreza01AuthorizerDataTable の行
    ''' </summary>
    Public Class Norreza01AuthorizerDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

#End Region

#Region "Norreza01ClientDataTable"

    ''' <summary>
    ''' 基本情報 Excel 出力：依頼者（列の位置で値を入れる）
    ''' </summary>
    Public Class Norreza01ClientDataTableDataTable
        Inherits CommonDataTableBase(Of Norreza01ClientDataTableRow)

        Public Sub New()
            ' Twenty-seven columns. 依頼者名 sits at 8 and 9, before 部署名 and 役職, while the compounding
            ' table has them after 役職. Copying between the two tables has to go by name, not by
            ' position.
            MyBase.New("Norreza01ClientDataTable", "整理番号", "依頼日", "回答期限", "伝達事項", "機関ID", "会社ID", "会社名_英", "会社名_ローカル", "依頼者名_英",
                       "依頼者名_ローカル", "部署名_英", "部署名_ローカル", "役職_英", "役職_ローカル", "emailアドレス", "電話番号", "内線番号", "郵便番号", "国", "都道府県_英",
                       "都道府県_ローカル", "市町村_英", "市町村_ローカル", "番地_英", "番地_ローカル", "コメント_英", "コメント_ローカル")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Norreza01ClientDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' Norreza01ClientDataTable の行
    ''' </summary>
    Public Class Norreza01ClientDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

#End Region

#Region "Norreza01ProductDataTable"

    ''' <summary>
    ''' 基本情報 Excel 出力：製品（列の位置で値を入れる）
    ''' </summary>
    Public Class Norreza01ProductDataTableDataTable
        Inherits CommonDataTableBase(Of Norreza01ProductDataTableRow)

        Public Sub New()
            ' Twenty columns. 成分情報, 規制情報 and 出力状況 at 12 to 14 have no same-named columns in
            ' ProductDataTable, which uses 成分情報入力状況 and 規制情報入力状況, so they are not matched by name.
            MyBase.New("Norreza01ProductDataTable", "製品名", "製品品番", "メーカ名", "質量", "質量単位", "シリーズ品名", "報告単位", "コメント", "含有判定", "発行日",
                       "改訂日", "改訂履歴", "成分情報", "規制情報", "出力状況", "取込XMLステータス", "エリア", "統合バージョン", "製品名依頼者情報", "製品品番依頼者情報")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Norreza01ProductDataTableRow(builder)
        End Function

    End Class

    ''' <summary>
    ''' Norreza01ProductDataTable の行
    ''' </summary>
    Public Class Norreza01ProductDataTableRow
        Inherits CommonDataRowBase

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Like the other output rows, this row has only the indexer for reading and writing
            ' cells.
            MyBase.New(rb)
        End Sub

    End Class

#End Region

End Class
