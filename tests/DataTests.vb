Imports System.Xml
Imports Common
Imports X = Common.CommonXMLFileNORREZA

''' <summary>
''' The data shipped beside the program (Article.INI, Data/Article.db built from master.sql, the
''' three language files), read through the program's own code.
''' </summary>
Public Class DataTests

    ' [data] The shipped settings lead to the shipped database, whose M_VERSION row
    ' funcblnSetBaseInfo stamps into a declaration being saved again.
    <Fact>
    Public Sub ShippedSettingsAndDatabaseStampTheVersionsIntoADeclaration()
        Assert.Equal("Article.db", CommonUtils.P_strDbName)
        Assert.True(File.Exists(CommonUtils.P_strDataPath & CommonUtils.P_strDbName))
        Assert.Equal({"LR03", "LR04", "IC02"}, {CommonUtils.P_strRegulation_Type_03, CommonUtils.P_strRegulation_Type_04, CommonUtils.P_strRegulation_Type_09})

        Dim path = IO.Path.Combine(WorkFolder("versions"), "old.xml")
        File.WriteAllText(path, "<?xml version=""1.0"" encoding=""utf-8""?>" &
                                "<Main schemaDatabaseVersion=""X5.00"" substanceDatabaseVersion=""D10.00"" xmlns=""http://std.iec.ch/iec62474"">" &
                                "<BusinessInfo fieldLock=""false"" mode=""Distribute"" /><ToolNameVersionID identity=""old@0.90.00"" authority=""old"" /></Main>")
        Dim msg As String = Nothing

        Assert.True(X.funcblnSetBaseInfo(path, msg), msg)

        Dim main = New XmlDocument()
        main.Load(path)
        Assert.Equal("X6.01", main.DocumentElement.GetAttribute("schemaDatabaseVersion"))
        Assert.Equal("D16.00", main.DocumentElement.GetAttribute("substanceDatabaseVersion"))
        Assert.EndsWith("@1.00.00", CType(main.GetElementsByTagName("ToolNameVersionID")(0), XmlElement).GetAttribute("identity"))
    End Sub

    ' [data] A message the program shows reads in Japanese, English and Chinese after the
    ' display-language switch of the main screen's menu, which also keeps the choice in Article.INI.
    <Fact>
    Public Sub MessagesReadInEachOfTheThreeLanguages()
        Dim ini = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Article.INI")
        Dim shipped = File.ReadAllBytes(ini)
        Dim language As New CommonLanguageManager
        Dim messageIn = Function(name As String, code As String) As String
                            language.funcSelectLanguage(name)
                            language.subSetSelectLanguage(code)
                            Dim text As String = Nothing
                            CommonUtils.P_FuncMsgGet("AE10002", text)
                            Return text
                        End Function
        Try
            Assert.Equal("The version of the XML file is invalid.", messageIn("English", "US"))
            Dim kept As String = Nothing
            CommonUtils.P_FuncIniGetIniValue("LangInfo", "LangChice", ini, kept)
            Assert.Equal("English", kept)
            Assert.Equal("XML文件的版本不正确。", messageIn("Chinese", "CN"))
            Assert.Equal("XMLファイルのバージョンが正しくありません。", messageIn("Japanese", "JP"))
        Finally
            language.funcSelectLanguage("Japanese")
            File.WriteAllBytes(ini, shipped)
        End Try
    End Sub

End Class
