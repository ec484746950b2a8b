Imports System.IO.Compression
Imports System.Xml
Imports Common
Imports X = Common.CommonXMLFileNORREZA

''' <summary>
''' The declaration files through Common's own code, called the way the forms call it: a new
''' declaration is written, read back, updated, converted from the AIS and JGPSSI formats,
''' checked against the shipped schemas and packed into a .shai.
''' </summary>
Public Class FilesTests

    ' The structures and rows the main screen builds for a save (A_BasicInfo.15.vb
    ' subSetPublishXML, subSetAuthorizerXML, subSetClientXML, subSetProductXML).
    Private Shared Function Publisher() As X.struPublisherInfo
        ' Each structure here gets subNew before any field is set.
        ' WriteDeclarationThenReadEveryPartBack later reads back the reference number, English and
        ' local names, and e-mail that are set below.
        Dim p As New X.struPublisherInfo
        p.subNew()
        p.整理番号 = "P-001" : p.作成日 = "2019/04/01" : p.会社名英 = "Maker Co." : p.会社名ローカル = "メーカー株式会社"
        p.発行者英 = "Taro Maker" : p.発行者名ローカル = "製造 太郎" : p.部署名英 = "Quality" : p.emailアドレス = "taro@maker.example"
        ' エリア is "IEC62474" here and in Client, the same ID that Regulations gives its one
        ' regulation row as 規制エリアID.
        p.電話番号 = "03-1111-2222" : p.国 = "JP" : p.市町村英 = "Tokyo" : p.エリア = "IEC62474"
        Return p
    End Function

    Private Shared Function Confirmer() As X.struConfirmerInfo
        Dim c As New X.struConfirmerInfo
        c.subNew()
        c.承認者名英 = "Hanako Boss" : c.承認者名ローカル = "承認 花子" : c.承認日 = "2019/04/02" : c.部署名英 = "Compliance"
        c.emailアドレス = "hanako@maker.example" : c.国 = "JP"
        Return c
    End Function

    Private Shared Function Client() As X.struClientInfo
        Dim c As New X.struClientInfo
        c.subNew()
        c.整理番号 = "C-001" : c.依頼日 = "2019/03/01" : c.回答期限 = "2019/05/01" : c.伝達事項 = "0"
        c.会社名英 = "Buyer Inc." : c.会社名ローカル = "買手株式会社" : c.依頼者名英 = "Jiro Buyer" : c.依頼者名ローカル = "買手 次郎"
        c.部署名英 = "Purchasing" : c.emailアドレス = "jiro@buyer.example" : c.国 = "JP" : c.エリア = "IEC62474"
        ' 依頼者情報入力フラグ "1" is also set on the base structure by WriteDeclaration, and
        ' funcblnGetBaseInfo returns it as "1".
        c.依頼者情報入力フラグ = "1"
        Return c
    End Function

    Private Shared Function Product() As CommonDataSet.ProductDataTableRow
        Dim row = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        ' 質量 and 質量単位 are strings ("12.5", "g"), and funcblnGetProductInfo returns the same
        ' strings rather than a parsed number.
        row.製品名 = "Widget" : row.製品品番 = "W-100" : row.メーカ名 = "Maker Co." : row.質量 = "12.5" : row.質量単位 = "g"
        row.報告単位 = "piece" : row.発行日 = "2019/04/01" : row.改訂日 = "" : row.改訂履歴 = "1" : row.シリーズ品名 = "W"
        ' Import status "2" is written with the product. The merge tests treat status 2 as
        ' temp-saved and refuse it, so this declaration serves the readers and updaters, not
        ' merging.
        row.コメント = "first" : row.製品名依頼者情報 = "Buyer widget" : row.製品品番依頼者情報 = "BW-1" : row.取込XMLステータス = "2"
        Return row
    End Function

    ''' <summary>
    ''' One row stands for one layer, part, material and substance at once. cas and content are
    ''' parameters so that the update test can swap the substance and add a second layer.
    ''' </summary>
    Private Shared Function Ingredients(cas As String, content As String) As CommonDataSet.IngredientInfoDataTableDataTable
        Dim table As New CommonDataSet.IngredientInfoDataTableDataTable
        Dim row = table.NewIngredientInfoDataTableRow()
        row.階層名称 = "Body" : row.階層員数 = "1" : row.部品名称 = "Frame" : row.部品員数 = "2"
        row.材質分類ID = "M01" : row.材質分類記号 = "C01" : row.材質質量 = "10" : row.材質単位 = "g"
        ' 含有率 stays the text given, so "3.5" is read back as "3.5" by funcblnGetElementInfo.
        row.CAS番号 = cas : row.含有率 = content : row.物質コメント = "plated"
        ' NewClassNo, NewPartsNo and NewQualiNo are all 1. CompoundingTests' Declaration does the
        ' same for its single layer, part and material.
        row.NewClassNo = 1 : row.NewPartsNo = 1 : row.NewQualiNo = 1
        table.Rows.Add(row)
        Return table
    End Function

    Private Shared Function Regulations() As CommonDataSet.RegulationDataTableDataTable
        Dim table As New CommonDataSet.RegulationDataTableDataTable
        Dim row = table.NewRegulationDataTableRow()
        ' Only IDs, judgement, rate and comment are set. The substance name the reader later
        ' returns for this row (鉛及びその化合物) is never written here, so the reader derives it from the
        ' IDs.
        row.規制エリアID = "IEC62474" : row.規制新スキーム報告ID = "00002" : row.IEC報告ID = "IEC-0002"
        ' The update test replaces judgement "Y" and rate "500" with "N" and an empty rate.
        row.規制含有判定 = "Y" : row.規制含有率 = "500" : row.規制コメント = "in solder"
        table.Rows.Add(row)
        Return table
    End Function

    ' Writes a declaration as the main screen's save does (A_BasicInfo.3.vb).
    Private Shared Function WriteDeclaration(folder As String) As String
        ' The file name is fixed, so two calls on one folder write the same file; each test
        ' therefore passes its own WorkFolder.
        Dim path = IO.Path.Combine(folder, "Article_W-100_001.xml")
        Dim base As New X.struBaseInfo
        base.subNew()
        ' 言語フラグ takes the program's current language name from CommonUtils. The update test's base
        ' structure leaves this field as subNew made it.
        base.言語フラグ = CommonUtils.P_strLanName
        base.依頼者情報入力フラグ = "1"
        Dim msg As String = Nothing
        ' funcblnWriteXml reports failure through its Boolean result and the text in msg, which
        ' Assert.True shows on failure. The regulation table is passed here, while
        ' CompoundingTests passes Nothing.
        Assert.True(X.funcblnWriteXml(path, base, Client(), Confirmer(), Publisher(), Product(),
                                      Ingredients("7439-92-1", "3.5"), Regulations(), msg), msg)
        Return path
    End Function

    ' [files] funcblnWriteXml writes a whole declaration, and the readers the screens use read
    ' every part of it back.
    <Fact>
    Public Sub WriteDeclarationThenReadEveryPartBack()
        Dim path = WriteDeclaration(WorkFolder("write-read"))
        Dim msg As String = Nothing

        Dim xml As New XmlDocument
        xml.Load(path)
        Dim main = xml.DocumentElement
        Assert.Equal("Main", main.Name)
        ' The root must hold exactly these three children, in this order, so everything else the
        ' readers return lives inside them.
        Assert.Equal({"BusinessInfo", "Product", "ToolNameVersionID"}, main.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.Name).ToArray())

        Dim base As New X.struBaseInfo
        Assert.True(X.funcblnGetBaseInfo(path, base, msg), msg)
        Assert.Equal("1", base.依頼者情報入力フラグ)
        ' The test never sets X6.01; the writer stamps it. DataTests expects funcblnSetBaseInfo to
        ' stamp the same value from the shipped database.
        Assert.Equal("X6.01", base.スキーマバージョン)

        Dim client As New X.struClientInfo
        Assert.True(X.funcblnGetClientInfo(path, client, msg), msg)
        Assert.Equal({"C-001", "Buyer Inc.", "Jiro Buyer", "買手 次郎", "jiro@buyer.example", "IEC62474"},
                     {client.整理番号, client.会社名英, client.依頼者名英, client.依頼者名ローカル, client.emailアドレス, client.エリア})

        Dim pub As New X.struPublisherInfo, conf As New X.struConfirmerInfo
        Assert.True(X.funcblnGetPubAndConInfo(path, pub, conf, msg), msg)
        Assert.Equal({"P-001", "Maker Co.", "Taro Maker", "製造 太郎", "taro@maker.example"},
                     {pub.整理番号, pub.会社名英, pub.発行者英, pub.発行者名ローカル, pub.emailアドレス})
        Assert.Equal({"Hanako Boss", "承認 花子", "hanako@maker.example"}, {conf.承認者名英, conf.承認者名ローカル, conf.emailアドレス})

        ' NewProductDataTableRow on a fresh table gives a row that is not added to any table, and
        ' the reader fills that detached row.
        Dim product = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        Assert.True(X.funcblnGetProductInfo(path, product, msg), msg)
        Assert.Equal({"Widget", "W-100", "Maker Co.", "12.5", "g", "first"},
                     {product.製品名, product.製品品番, product.メーカ名, product.質量, product.質量単位, product.コメント})

        Dim regulations As New CommonDataSet.RegulationDataTableDataTable
        Assert.True(X.funcblnGetRegulationInfo(path, regulations, msg), msg)
        ' Single requires exactly one row with report ID 00002, whatever other rows the reader
        ' returns.
        Dim lead = regulations.Single(Function(r) r.規制新スキーム報告ID = "00002")
        ' IEC報告ID comes back as written, while 規制物質 was never set in Regulations.
        Assert.Equal({"IEC-0002", "鉛及びその化合物", "Y", "500", "in solder"}, {lead.IEC報告ID, lead.規制物質, lead.規制含有判定, lead.規制含有率, lead.規制コメント})

        Dim ingredients As New CommonDataSet.IngredientInfoDataTableDataTable
        Assert.True(X.funcblnGetElementInfo(path, ingredients, msg), msg)
        ' Filtering by CAS number picks the substance row; the other rows funcblnGetElementInfo
        ' may return are not checked.
        Dim substance = ingredients.Single(Function(r) r.CAS番号 = "7439-92-1")
        ' 材質分類記号 C01 survives the round trip; 材質分類ID M01 is not asserted.
        Assert.Equal({"Body", "Frame", "C01", "3.5", "plated"}, {substance.階層名称, substance.部品名称, substance.材質分類記号, substance.含有率, substance.物質コメント})
    End Sub

    ' [files] The in-place updates the screens run on a saved declaration (main-screen save,
    ' regulation and ingredient confirm, merge) change what is read back.
    <Fact>
    Public Sub UpdatesOfASavedDeclarationAreReadBack()
        Dim path = WriteDeclaration(WorkFolder("update"))
        Dim msg As String = Nothing
        Dim base As New X.struBaseInfo
        ' This base structure skips 言語フラグ. funcblnSetClientInfo receives it together with the new
        ' client and the publisher.
        base.subNew()
        base.依頼者情報入力フラグ = "1"
        Dim pub = Publisher(), conf = Confirmer(), requester = Client(), item = Product()
        ' One field of each structure is changed, so each setter's effect can be told apart from
        ' what WriteDeclaration wrote.
        pub.発行者英 = "Ichiro Maker" : conf.承認者名英 = "Goro Boss" : requester.依頼者名英 = "Saburo Buyer" : item.製品名 = "Widget II"
        Dim changed = Regulations()
        ' changed(0) indexes the typed table's first row directly; its judgement becomes N and its
        ' rate empty.
        changed(0).規制含有判定 = "N" : changed(0).規制含有率 = ""

        ' The setters rewrite the same file in place, one after another, so the readers below see
        ' the combined result of all of them.
        Assert.True(X.funcblnSetBaseInfo(path, msg), msg)
        ' funcblnSetConfirmerInfo takes the publisher as well as the confirmer, and both changed
        ' names are read back below.
        Assert.True(X.funcblnSetConfirmerInfo(path, pub, conf, msg), msg)
        Assert.True(X.funcblnSetClientInfo(path, base, requester, pub, msg), msg)
        Assert.True(X.funcblnSetProductInfo(path, item, msg), msg)
        Assert.True(X.funcblnSetRegulationInfo(path, changed, msg), msg)
        ' funcblnSetElementInfo replaces the composition: the read-back below no longer holds
        ' 7439-92-1, only 7440-43-9 under Body.
        Assert.True(X.funcblnSetElementInfo(path, Ingredients("7440-43-9", "0.5"), msg), msg)
        Dim added = Ingredients("7439-97-6", "0.2")
        added(0).階層名称 = "Lid"
        ' funcblnAddElementInfo keeps the existing composition and appends to it, so the Lid row
        ' with 7439-97-6 is read back after the Body row.
        Assert.True(X.funcblnAddElementInfo(path, added, msg), msg)

        Dim readPub As New X.struPublisherInfo, readConf As New X.struConfirmerInfo, readClient As New X.struClientInfo
        Assert.True(X.funcblnGetPubAndConInfo(path, readPub, readConf, msg), msg)
        Assert.True(X.funcblnGetClientInfo(path, readClient, msg), msg)
        Assert.Equal({"Ichiro Maker", "Goro Boss", "Saburo Buyer"}, {readPub.発行者英, readConf.承認者名英, readClient.依頼者名英})
        Dim readProduct = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        Assert.True(X.funcblnGetProductInfo(path, readProduct, msg), msg)
        Assert.Equal("Widget II", readProduct.製品名)
        Dim readRegulations As New CommonDataSet.RegulationDataTableDataTable
        Assert.True(X.funcblnGetRegulationInfo(path, readRegulations, msg), msg)
        Assert.Equal("N", readRegulations.Single(Function(r) r.IEC報告ID = "IEC-0002").規制含有判定)
        Dim readIngredients As New CommonDataSet.IngredientInfoDataTableDataTable
        Assert.True(X.funcblnGetElementInfo(path, readIngredients, msg), msg)
        ' Rows with an empty CAS number are dropped before comparing, so only substance rows
        ' count. The expected array also fixes their order, Body before Lid.
        Assert.Equal({"Body:7440-43-9", "Lid:7439-97-6"},
                     readIngredients.Where(Function(r) r.CAS番号 <> "").Select(Function(r) r.階層名称 & ":" & r.CAS番号).ToArray())
    End Sub

    ' An AIS property element: its value is the second child (funcblnAISConvert reads
    ' FirstChild.NextSibling.InnerText).
    Private Shared Function P(name As String, value As String, Optional prefix As String = Nothing) As String
        ' For example, P("KJE023", "2", "k") gives <KJE023><n>KJE023</n><v
        ' prefix="k">2</v></KJE023>. Values are concatenated without XML escaping, so callers pass
        ' plain text only.
        Return "<" & name & "><n>" & name & "</n><v" & If(prefix Is Nothing, "", " prefix=""" & prefix & """") & ">" & value & "</v></" & name & ">"
    End Function

    ' An AIS file (reading-D.md §4): header, publisher, product and one layer > part > material >
    ' substance with a RoHS exemption.
    Private Shared Function AisFile(folder As String, version As String, lang As String) As String
        Dim path = IO.Path.Combine(folder, "ais.xml")
        ' The file is always ais.xml in the given folder, so each call overwrites the previous
        ' one. The nesting from KJA027 to KJA031 gives one layer, part, material, substance and
        ' exemption.
        File.WriteAllText(path,
            "<AIS><LANG>" & lang & "</LANG>" & P("KJE098", "AIS-1") & P("KJE016", "2019/04/01") &
            "<KJA017>" & P("KJE136", version) & "</KJA017>" &
            "<KJA018>" & P("KJE012", "Parts Co.") & P("KJE297", "部品株式会社") & P("KJE138", "0060") & P("KJE011", "123456789") & "</KJA018>" &
            "<KJA019>" & P("KJE143", "Design") & P("KJE144", "Osaka") & P("KJE145", "06-1234") & P("KJE147", "info@parts.example") & "</KJA019>" &
            "<KJA026>" & P("KJE101", "Parts Co.") & P("KJE172", "Connector") & P("KJE018", "CN-1") & P("KJE177", "PC") & P("KJE023", "2", "k") & "</KJA026>" &
            "<KJA027><EDK027-001>" & P("KJE055", "Body") & P("KJE057", "1") & "</EDK027-001>" &
            "<KJA028><EDK028-001>" & P("KJE059", "Pin") & P("KJE185", "4") & "</EDK028-001>" &
            "<KJA029><EDK029-001>" & P("KJE187", "A01") & P("KJE189", "K01") & P("KJE128", "5") & "</EDK029-001>" &
            "<KJA030><EDK030-001>" & P("KJE071", "7439-92-1") & P("KJE131", "35000") & "</EDK030-001>" &
            "<KJA031><EDK031-001>" & P("KJE192", "EU01") & P("KJE195", "0202") & "</EDK031-001></KJA031>" &
            "</KJA030></KJA029></KJA028></KJA027></AIS>")
        Return path
    End Function

    ' A JGPSSI .jgp4 file in Shift_JIS: tab-separated lines 100, 110, 120, then per product 200, 300,
    ' 600 (reading-D.md §4).
    Private Shared Function JgpssiFile(folder As String, version As String) As String
        ' This file name is fixed too, so each call overwrites the previous file.
        Dim path = IO.Path.Combine(folder, "jgpssi.jgp4")
        Dim line = Function(code As String, fields As Dictionary(Of Integer, String)) As String
                       ' cells gets the highest key plus one entries, all empty, with code in cell
                       ' 0 and each field at its index. For example, line("300", {1:"A01",
                       ' 3:"0.5"}) gives 300, A01, an empty cell and 0.5 joined by tabs. Max
                       ' throws on an empty dictionary, so each line needs at least one field.
                       Dim cells = Enumerable.Repeat("", fields.Keys.Max() + 1).ToArray()
                       cells(0) = code
                       For Each field In fields
                           cells(field.Key) = field.Value
                       Next
                       Return String.Join(vbTab, cells)
                   End Function
        ' Code page 932 is Shift_JIS, the encoding the comment above names for .jgp4, which
        ' carries the Japanese text of record 120.
        File.WriteAllLines(path, {
            line("100", New Dictionary(Of Integer, String) From {{1, "1"}, {2, version}, {3, "REQ-7"}, {4, "2019/03/01"}, {8, "2019/04/01"}}),
            line("110", New Dictionary(Of Integer, String) From {{1, "Purchasing"}, {2, "Jiro Buyer"}, {3, "03-9999"}, {5, "jiro@buyer.example"},
                 {9, "Maker Co."}, {10, "Tokyo"}, {11, "Quality"}, {12, "Taro Maker"}, {13, "03-1111"}, {15, "taro@maker.example"},
                 {19, "Buyer Inc."}, {20, "111111111"}, {21, "222222222"}, {22, "pub note"}, {23, "client note"}}),
            line("120", New Dictionary(Of Integer, String) From {{1, "購買部"}, {2, "買手 次郎"}, {3, "メーカー株式会社"}, {4, "東京"}, {5, "品質部"},
                 {6, "製造 太郎"}, {7, "買手株式会社"}, {8, "発行者備考"}, {9, "依頼者備考"}}),
            line("200", New Dictionary(Of Integer, String) From {{1, "BW-1"}, {2, "Buyer widget"}, {6, "Maker Co."}, {7, "W-100"}, {11, "piece"},
                 {12, "12.5"}, {21, "1"}, {22, "2019/04/01"}, {29, "Widget"}}),
            line("300", New Dictionary(Of Integer, String) From {{1, "A01"}, {3, "0.5"}}),
            line("600", New Dictionary(Of Integer, String) From {{1, "U01"}, {2, "Solder"}, {3, "Lead frame"}, {5, "0.05"}}),
            line("200", New Dictionary(Of Integer, String) From {{1, "BW-2"}, {2, "Buyer gadget"}, {6, "Maker Co."}, {7, "G-200"}, {11, "piece"},
                 {12, "3"}, {21, "1"}, {22, "2019/04/01"}, {29, "Gadget"}})}, Text.Encoding.GetEncoding(932))
        Return path
    End Function

    ' [files] An AIS file converts into a declaration XML as the main screen's AIS menu does:
    ' publisher and product come back in the structures, the composition is in the written file.
    <Fact>
    Public Sub AisFileConvertsIntoADeclaration()
        ' Each converter test loads the main screen first, since the converters are run from its
        ' menu.
        LoadMainScreen()
        Dim source = AisFile(WorkFolder("ais"), "Ver.4.1", "ja")
        Dim pub As New X.struPublisherInfo
        pub.subNew()
        ' product starts as Nothing. funcblnAISConvert hands back the row it builds, and the
        ' asserts read it, including XMLパス, the file it wrote.
        Dim product As CommonDataSet.ProductDataTableRow = Nothing
        Dim errors As New CommonDataSet.ErrorDataTableDataTable
        Dim msg As String = Nothing

        ' errors collects per-item problems, while msg carries a failure. A good file leaves
        ' errors empty.
        Assert.True(X.funcblnAISConvert(source, pub, product, errors, msg), msg)

        Assert.Empty(errors)
        Assert.Equal({"AIS-1", "Parts Co.", "部品株式会社", "DUNS", "info@parts.example"}, {pub.整理番号, pub.会社名英, pub.会社名ローカル, pub.機関ID, pub.emailアドレス})
        Assert.Equal({"Connector", "CN-1", "個", "2", "kg"}, {product.製品名, product.製品品番, product.報告単位, product.質量, product.質量単位})
        Assert.True(File.Exists(product.XMLパス))
        Dim ingredients As New CommonDataSet.IngredientInfoDataTableDataTable
        ' The composition is not in the returned structures; it is read from the written file with
        ' the same reader the screens use.
        Assert.True(X.funcblnGetElementInfo(product.XMLパス, ingredients, msg), msg)
        Dim lead = ingredients.Single(Function(r) r.CAS番号 = "7439-92-1")
        Assert.Equal({"Body", "Pin", "C01", "3.5", "0202"}, {lead.階層名称, lead.部品名称, lead.材質分類記号, lead.含有率, lead.RoHS用途コード})
    End Sub

    ' [files] A JGPSSI file converts into one declaration XML per product, as the main screen's
    ' JGPSSI menu does: client, publisher and product in the structures, the use code as a
    ' regulation row of the written file.
    <Fact>
    Public Sub JgpssiFileConvertsIntoADeclaration()
        LoadMainScreen()
        Dim source = JgpssiFile(WorkFolder("jgpssi"), "4.00")
        Dim requester As New X.struClientInfo, pub As New X.struPublisherInfo
        requester.subNew() : pub.subNew()
        Dim products As New CommonDataSet.ProductDataTableDataTable
        Dim errors As New CommonDataSet.ErrorDataTableDataTable
        Dim msg As String = Nothing

        ' One call fills the table with every product, each with its own XMLパス, but there is only
        ' one client and one publisher structure for the whole file.
        Assert.True(X.funcblnJGPSSIConvert(source, requester, pub, products, errors, msg), msg)

        Assert.Equal({"REQ-7", "Buyer Inc.", "Jiro Buyer", "買手 次郎", "1"}, {requester.整理番号, requester.会社名英, requester.依頼者名英, requester.依頼者名ローカル, requester.依頼者情報入力フラグ})
        Assert.Equal({"Maker Co.", "Taro Maker", "製造 太郎", "taro@maker.example"}, {pub.会社名英, pub.発行者英, pub.発行者名ローカル, pub.emailアドレス})
        Assert.Equal({"Widget", "Gadget"}, products.Select(Function(p) p.製品名).ToArray())
        ' Distinct paths show that each product got its own file, not a shared, overwritten one.
        Assert.True(products.All(Function(p) File.Exists(p.XMLパス)) AndAlso products(0).XMLパス <> products(1).XMLパス)
        Dim product = products(0)
        ' The buyer's part number and name land in 製品品番 and 製品名依頼者情報, and "piece" is mapped to 個.
        Assert.Equal({"W-100", "Buyer widget", "個", "12.5", "g"}, {product.製品品番, product.製品名依頼者情報, product.報告単位, product.質量, product.質量単位})
        Dim regulations As New CommonDataSet.RegulationDataTableDataTable
        Assert.True(X.funcblnGetRegulationInfo(product.XMLパス, regulations, msg), msg)
        Dim lead = regulations.Single(Function(r) r.IEC報告ID = "IEC-0002")
        Assert.Equal({"RoHS-6(a)", "Solder", "Lead frame"}, {lead.規制用途コード, lead.規制使用用途, lead.規制使用部位})
    End Sub

    ' [files] A wrong file is refused with the message its check names.
    <Fact>
    Public Sub ConvertersRefuseWrongFilesWithTheirMessages()
        LoadMainScreen()
        Dim folder = WorkFolder("wrong")
        ' Each lambda asserts that the converter returns False and hands back msg, which holds the
        ' message code itself rather than its text.
        Dim ais = Function(path As String) As String
                      Dim pub As New X.struPublisherInfo, product As CommonDataSet.ProductDataTableRow = Nothing, msg As String = Nothing
                      Assert.False(X.funcblnAISConvert(path, pub, product, New CommonDataSet.ErrorDataTableDataTable, msg))
                      Return msg
                  End Function
        Dim jgpssi = Function(path As String) As String
                         Dim requester As New X.struClientInfo, pub As New X.struPublisherInfo, msg As String = Nothing
                         Assert.False(X.funcblnJGPSSIConvert(path, requester, pub, New CommonDataSet.ProductDataTableDataTable, New CommonDataSet.ErrorDataTableDataTable, msg))
                         Return msg
                     End Function

        ' AisFile rewrites ais.xml just before each call. Ver.3.0 gives AE10002 and language fr
        ' gives AE10003, so the version and the language are each checked.
        Assert.Equal("AE10002", ais(AisFile(folder, "Ver.3.0", "ja")))
        Assert.Equal("AE10003", ais(AisFile(folder, "Ver.4.1", "fr")))
        File.WriteAllText(IO.Path.Combine(folder, "other.xml"), "<AIS><LANG>ja</LANG></AIS>")
        ' A root holding only LANG, with no header values, gives AE10001.
        Assert.Equal("AE10001", ais(IO.Path.Combine(folder, "other.xml")))
        ' Each converter refuses the other's format: AIS given a .jgp4 gives AE10008, and JGPSSI
        ' given an AIS file gives AE10009.
        Assert.Equal("AE10008", ais(JgpssiFile(folder, "4.00")))
        Assert.Equal("AE10011", jgpssi(JgpssiFile(folder, "3.00")))
        Assert.Equal("AE10009", jgpssi(AisFile(folder, "Ver.4.1", "ja")))
    End Sub

    ' [files] The shipped schemas pass the program's own declaration and fail a broken one, as
    ' the open, add and output steps check them.
    <Fact>
    Public Sub SchemaCheckPassesTheProgramsXmlAndFailsABrokenOne()
        Dim path = WriteDeclaration(WorkFolder("schema"))
        ' funcblnSchemaCheck takes only the path and returns a Boolean, with no message.
        Assert.True(X.funcblnSchemaCheck(path))

        Dim xml As New XmlDocument
        xml.Load(path)
        Dim product = xml.GetElementsByTagName("Product")(0)
        ' The extra element is created in the root's namespace. The only change is therefore an
        ' element that the schema check rejects under Product.
        product.AppendChild(xml.CreateElement("Unknown", xml.DocumentElement.NamespaceURI))
        xml.Save(path)
        Assert.False(X.funcblnSchemaCheck(path))
    End Sub

    ' [files] A .shai is a zip of the declaration XML files and unpacks to the same files, as the
    ' save and open steps of the main screen use it.
    <Fact>
    Public Sub ShaiPacksTheDeclarationsAndUnpacksThemAgain()
        Dim folder = WorkFolder("shai")
        Dim source = IO.Path.Combine(folder, "source")
        ' source holds only the declaration, so the archive must have exactly one entry.
        Directory.CreateDirectory(source)
        Dim declaration = WriteDeclaration(source)
        Dim shai = IO.Path.Combine(folder, "P-001.shai")

        CommonCompressFiles.subCompressed(source, shai)
        Using zip = ZipFile.OpenRead(shai)
            ' Entry names are bare file names, with no folder part taken from source.
            Assert.Equal({IO.Path.GetFileName(declaration)}, zip.Entries.Select(Function(e) e.FullName).ToArray())
        End Using

        Dim target = IO.Path.Combine(folder, "target")
        ' target is not created first. subUnCompressed takes the destination folder first and the
        ' archive second, the same folder-then-archive order as subCompressed.
        CommonCompressFiles.subUnCompressed(target, shai)
        ' Byte-for-byte equality shows that packing and unpacking leave the file unchanged.
        Assert.Equal(File.ReadAllBytes(declaration), File.ReadAllBytes(IO.Path.Combine(target, IO.Path.GetFileName(declaration))))
    End Sub

End Class
