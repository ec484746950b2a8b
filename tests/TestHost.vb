Imports System.Reflection
Imports Common
Imports NORREZA

' The program's forms share Shared settings and a per-thread My.Forms: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches the program the way a person does, behind the date check: the main screen is built and
''' loaded with the steps subLoading runs after the check, members are reached by name, and modal
''' dialogs are answered from the test.
''' </summary>
Public Module TestHost
    Private Const AnyMember As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Calls a method of obj (private ones of its base classes too) by name with the given arguments.</summary>
    Public Function Invoke(obj As Object, name As String, ParamArray args() As Object) As Object
        Dim method As MethodInfo = Nothing
        Dim t = obj.GetType()
        Do While method Is Nothing
            method = t.GetMethods(AnyMember Or BindingFlags.DeclaredOnly).FirstOrDefault(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length)
            t = t.BaseType
        Loop
        Try
            Return method.Invoke(obj, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>A field or property of obj (private ones and WithEvents controls too).</summary>
    Public Function Member(obj As Object, name As String) As Object
        Dim t = obj.GetType()
        Do While t IsNot Nothing
            Dim p = t.GetProperty(name, AnyMember Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(obj)
            Dim f = t.GetField(name, AnyMember Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(obj)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, name)
    End Function

    Public Sub SetMember(obj As Object, name As String, value As Object)
        Dim t = obj.GetType()
        Do While t IsNot Nothing
            Dim p = t.GetProperty(name, AnyMember Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(obj, value) : Return
            Dim f = t.GetField(name, AnyMember Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then f.SetValue(obj, value) : Return
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, name)
    End Sub

    ''' <summary>A control of a form by name, as the form's code reaches it.</summary>
    Public Function Ctl(Of T)(form As Object, name As String) As T
        Return CType(Member(form, name), T)
    End Function

    ''' <summary>Clicks a button or menu item as a person does.</summary>
    Public Sub Click(form As Object, name As String)
        Dim item = Member(form, name)
        If TypeOf item Is ToolStripItem Then
            CType(item, ToolStripItem).PerformClick()
        ElseIf TypeOf item Is Button Then
            CType(item, Button).PerformClick()
        Else
            Invoke(item, "OnClick", EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' A click on a grid cell (header: a cell of the column header) through the grid's mouse path,
    ''' as a person does: the cell is scrolled into view and the left button goes down and up in its
    ''' middle; with clicks:=2 it is pressed again as a double-click.
    ''' </summary>
    Public Sub ClickCell(grid As FarPoint.Win.Spread.FpSpread, row As Integer, column As Integer, Optional header As Boolean = False, Optional clicks As Integer = 1)
        Invoke(grid, "EnsureVisible", If(header, -1, row), column)
        Invoke(grid, "UpdateScrollBars")
        Dim cell = CType(Invoke(grid, If(header, "HeaderRect", "CellRect"), grid.ActiveSheet, row, column, 1, 1), Rectangle)
        Dim x = cell.X + cell.Width \ 2, y = cell.Y + cell.Height \ 2
        For i = 1 To clicks
            Invoke(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, i, x, y, 0))
            If i = 2 Then Invoke(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, i, x, y, 0))
            Invoke(grid, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, i, x, y, 0))
        Next
    End Sub

    ''' <summary>Types a text into a grid cell: a click on it, the first key starts the editor, Enter ends it.</summary>
    Public Sub TypeInCell(grid As FarPoint.Win.Spread.FpSpread, row As Integer, column As Integer, text As String)
        ClickCell(grid, row, column)
        Invoke(grid, "OnKeyPress", New KeyPressEventArgs(text(0)))
        Dim editor = grid.Controls.OfType(Of TextBox)().Single()
        editor.Text = text
        Invoke(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Picks an entry of a combo cell in the list a click on the cell opens.</summary>
    Public Sub PickInCombo(grid As FarPoint.Win.Spread.FpSpread, row As Integer, column As Integer, entry As String)
        ClickCell(grid, row, column)
        Dim combo = grid.Controls.OfType(Of ComboBox)().Single()
        combo.SelectedItem = entry
        combo.DroppedDown = False
        Application.DoEvents()
    End Sub

    ''' <summary>The default instance of a form (My.Forms), the one the program's forms call.</summary>
    Public Function DefaultForm(Of T As Form)(Optional fresh As Boolean = False) As T
        Dim myProject = GetType(A_BasicInfo).Assembly.GetType("NORREZA.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", AnyMember).GetValue(Nothing)
        Dim instance = forms.GetType().GetProperty(GetType(T).Name)
        If fresh Then instance.SetValue(forms, Nothing)
        Return CType(instance.GetValue(forms), T)
    End Function

    ''' <summary>
    ''' Builds a new main screen (My.Forms.A_BasicInfo) and runs the steps that subLoading runs after
    ''' the date check. Its Load handler, which starts with the date check, is taken off, so the
    ''' form can be shown later as the other screens do.
    ''' </summary>
    Public Function LoadMainScreen() As A_BasicInfo
        Dim main = DefaultForm(Of A_BasicInfo)(fresh:=True)
        CommonUtils.errorContent = Nothing ' as at a new start: no error held from an earlier test
        GetType(Form).GetEvent("Load").RemoveEventHandler(main, [Delegate].CreateDelegate(GetType(EventHandler), main, "A_BasicInfo_Load"))

        Ctl(Of MenuStrip)(main, "Mem_Bar").Renderer = New CustomMenuStrip(Color.FromArgb(7, 73, 149))
        Dim language As New CommonLanguageManager
        SetMember(main, "language", language)
        language.subTranslateForm(main)
        SetMember(main, "strVer", Invoke(main, "funcStrGetVer"))
        SetMember(main, "strHardCodingVer", "A1.07.00")
        Dim publish As New A_PublishAuthorizerInfo(CStr(Member(main, "strHardCodingVer")))
        Dim client As New A_ClientInfo(CStr(Member(main, "strHardCodingVer")))
        SetMember(main, "aPublishAuthorizerInfo", publish)
        SetMember(main, "aClientInfo", client)
        publish.subSetLanguage()
        client.subSetLanguage()
        Invoke(main, "subSetOthersLan")
        CommonUtils.P_SubSetControlFont(main)
        Invoke(main, "subGetIra", True)

        Dim iniData As String = String.Empty
        CommonUtils.P_FuncIniGetIniValue("XMLValidationChk", "XMLValidationChk", CommonUtils.P_strIecArticleHomePath & "Article.INI", iniData)
        SetMember(main, "strIniData", iniData)
        Dim temp = CStr(Member(main, "C_TEMP"))
        ComCConstNORREZA.P_strTempPath = Path.Combine(CommonUtils.P_strIecArticleHomePath, temp,
                                                      temp & Process.GetCurrentProcess().Id & Now.Date.ToString(CStr(Member(main, "C_FORMART_DATE"))))
        Directory.CreateDirectory(ComCConstNORREZA.P_strTempPath)

        main.Height = CommonUtils.P_intHeigth
        main.Width = CommonUtils.P_intWidth
        main.subSpreadDisplay()
        Invoke(main, "subClear")
        Invoke(main, "subDataGridView", 5)
        CommonUtils.P_SubEnable(main)
        main.Top = 0
        main.MinimumSize = New Size(1024, 726)
        Return main
    End Function

    ''' <summary>
    ''' A declaration P-001 written through the program's own writer: layer Body, part Case, one
    ''' stainless steel material (M01/C01) of 2 g holding each given substance at the given percent.
    ''' </summary>
    Public Function Declaration(folder As String, percent As String, ParamArray casNumbers() As String) As String
        Dim file = Path.Combine(folder, "P-001.xml")
        Dim product = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        product.製品名 = "Product A"
        product.製品品番 = "P-001"
        Dim parts As New CommonDataSet.IngredientInfoDataTableDataTable
        For Each cas In casNumbers
            Dim part = parts.NewIngredientInfoDataTableRow()
            part.階層名称 = "Body"
            part.階層員数 = "1"
            part.部品名称 = "Case"
            part.部品員数 = "1"
            part.材質分類ID = "M01"
            part.材質分類記号 = "C01"
            part.材質質量 = "2"
            part.材質単位 = "g"
            part.CAS番号 = cas
            part.含有率 = percent
            part.NewClassNo = 1
            part.NewPartsNo = 1
            part.NewQualiNo = 1
            parts.Rows.Add(part)
        Next
        Dim err As String = String.Empty
        Assert.True(CommonXMLFileNORREZA.funcblnWriteXml(file, New CommonXMLFileNORREZA.struBaseInfo, New CommonXMLFileNORREZA.struClientInfo,
                                                         New CommonXMLFileNORREZA.struConfirmerInfo, New CommonXMLFileNORREZA.struPublisherInfo,
                                                         product, parts, Nothing, err), err)
        Return file
    End Function

    ''' <summary>A message text from the language file, with its {0} filled.</summary>
    Public Function Msg(id As String, Optional param As String = "") As String
        Dim text As String = Nothing
        CommonUtils.P_FuncMsgGet(id, param, "", "", text)
        Return text
    End Function

    ''' <summary>A fresh folder for one test's files.</summary>
    Public Function WorkFolder(name As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "norreza-tests", name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The number of database connections that work opens and leaves open.</summary>
    Public Function ConnectionsLeftOpen(work As Action) As Integer
        Dim open As New HashSet(Of Object)
        Dim watch As System.Data.SQLite.SQLiteConnectionEventHandler =
            Sub(sender, e)
                If e.EventType = System.Data.SQLite.SQLiteConnectionEventType.Opened Then open.Add(sender)
                If e.EventType = System.Data.SQLite.SQLiteConnectionEventType.Closed Then open.Remove(sender)
            End Sub
        AddHandler System.Data.SQLite.SQLiteConnection.Changed, watch
        Try
            work()
        Finally
            RemoveHandler System.Data.SQLite.SQLiteConnection.Changed, watch
        End Try
        Return open.Count
    End Function
End Module

''' <summary>
''' Answers the modal dialogs a step opens, in order: a DialogResult answers a message box, a String
''' path answers a file dialog (Nothing cancels it), an Action(Of Form) works a program form. A message
''' box with no answer left gets OK. The texts of the message boxes are kept in Messages.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private Const AnyInstance As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray answers() As Object)
        For Each answer In answers
            Me.answers.Enqueue(answer)
        Next
        timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles timer.Tick
        answered.RemoveWhere(Function(f) Not f.Visible)
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not form.Modal OrElse Not form.Visible OrElse answered.Contains(form) Then Continue For
            answered.Add(form)
            Dim answer = If(answers.Count > 0, answers.Dequeue(), Nothing)
            Select Case form.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(form.GetType().GetField("msgbox_text", AnyInstance).GetValue(form)))
                    form.DialogResult = If(TypeOf answer Is DialogResult, CType(answer, DialogResult), DialogResult.OK)
                Case "DialogForm"
                    Dim dialog = form.GetType().GetFields(AnyInstance).Select(Function(f) f.GetValue(form)).OfType(Of FileDialog)().First()
                    If answer Is Nothing Then
                        form.DialogResult = DialogResult.Cancel
                    Else
                        CType(GetType(FileDialog).GetField("fileNameComboBox", AnyInstance).GetValue(dialog), ComboBox).Text = CStr(answer)
                        CType(GetType(FileDialog).GetField("openSaveButton", AnyInstance).GetValue(dialog), Button).PerformClick()
                    End If
                Case Else
                    If TypeOf answer Is Action(Of Form) Then CType(answer, Action(Of Form))(form) Else form.Close()
            End Select
            Exit For
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
