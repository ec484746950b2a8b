' Shapes and colours the compounding form's spreadsheet and compares dotted version strings for
' it. enmCompoud maps the spreadsheet's fixed columns to indexes, and subSetWidth and setLockColor
' use those indexes to size and shade the columns. setFromSize records the window state in the P_
' fields. funcVerChk returns ENM_VerCheck values. Loading the form hands control to subLoading.
Imports Common.CommonLog.Loggers
Imports Common.CommonUtils
Imports Common.CommonBiz
Imports Article.ArticleData
Imports Common.CommonUIUtils
Partial Public Class A_Compounding
    Inherits System.Windows.Forms.Form

#Region "＜変数＞"

    ''' <summary>
    ''' Column indexes into CompoundSpread_Sheet. Columns 0 to 8 are named here, and subSetWidth
    ''' treats any column from index 9 onward as an extra column.
    ''' </summary>
    Private Enum enmCompoud
        '識別名
        FIlENAME = 0
        '使用量
        AMOUNTUSED = 1
        '数量単位
        REPORTINGUNIT = 2
        '整理ナンバー
        NUMBER = 3
        '原料
        USEDOBJECTERIA = 4
        '配合量
        INGREDIENTINFO = 5
        '規制情報
        REGULATION = 6
        '表示名称
        DISPLAY = 7
        VER = 8
    End Enum

    'バージョン比較結果（A_BasicInfo.funcVerChk と同じ値）
    Private Enum ENM_VerCheck
        Smaller = -1
        EQUAL = 0
        Bigger = 1
        Invalid = 2
    End Enum

#End Region

#Region "＜リスト編集・明細・リンクのフォームサイズ取得＞"
    ''' <summary>
    ''' リスト編集・明細・リンクのフォームサイズ取得
    ''' </summary>
    Public Sub setFromSize()
        Out.Info("setFromSize() start")
        Try

            ' When the form is maximized, only the flag is set, so P_intHeigth and P_intWidth keep
            ' the size recorded on an earlier call.
            If Me.WindowState = FormWindowState.Maximized Then
                P_boolFlg = True
            Else
                P_boolFlg = False
                P_intHeigth = Me.Height
                P_intWidth = Me.Width
            End If
        Catch ex As Exception

            Throw ex
        Finally
            Out.Info("setFromSize() end")
        End Try
    End Sub
#End Region

#Region "＜配合処方画面の背景色＞"
    ''' <summary>
    ''' 配合処方画面の背景色
    ''' </summary>
    Sub setLockColor()
        Out.Info("setLockColor() start")
        Try
            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                'Spreadの属性名称の列の色を設定
                For j As Integer = 0 To CompoundSpread_Sheet.ColumnCount - 1
                    ' The used-amount column is skipped, so its colour stays as it was. Every
                    ' other column is grey (216,216,216) when locked and white when not, going by
                    ' the column's Locked state at the time of the call.
                    If j <> enmCompoud.AMOUNTUSED Then

                        'スプレッドに設定されているロック状態に応じて色を設定
                        If CompoundSpread_Sheet.Columns(j).Locked Then
                            ' The colour is set on both the cell and the whole column, so locked
                            ' columns show grey as well as their cells.
                            CompoundSpread_Sheet.Cells(i, j).BackColor = Color.FromArgb(216, 216, 216)
                            CompoundSpread_Sheet.Columns(j).BackColor = Color.FromArgb(216, 216, 216)
                        Else
                            CompoundSpread_Sheet.Cells(i, j).BackColor = Color.White
                            CompoundSpread_Sheet.Columns(j).BackColor = Color.White
                        End If
                    End If
                Next
            Next
        Catch ex As Exception

            Throw ex
        Finally
            Out.Info("setLockColor() end")
        End Try
    End Sub
#End Region

#Region "＜配合処方画面の列幅＞"
    ''' <summary>
    ''' 配合処方画面の列幅
    ''' </summary>
    Sub subSetWidth()
        Out.Info("subSetWidth() start")
        Try
            CompoundSpread_Sheet.Columns(enmCompoud.FIlENAME).Width = 270
            CompoundSpread_Sheet.Columns(enmCompoud.AMOUNTUSED).Width = 110
            CompoundSpread_Sheet.Columns(enmCompoud.REPORTINGUNIT).Width = 70
            CompoundSpread_Sheet.Columns(enmCompoud.NUMBER).Width = 110
            CompoundSpread_Sheet.Columns(enmCompoud.USEDOBJECTERIA).Width = 120
            CompoundSpread_Sheet.Columns(enmCompoud.INGREDIENTINFO).Width = 130
            CompoundSpread_Sheet.Columns(enmCompoud.REGULATION).Width = 130
            CompoundSpread_Sheet.Columns(enmCompoud.VER).Width = 130
            ' Columns past VER (index 8), which the enum does not name, all get a width of 160.
            For i As Integer = 0 To CompoundSpread_Sheet.ColumnCount - 1
                If i >= 9 Then
                    CompoundSpread_Sheet.Columns(i).Width = 160
                End If

            Next
        Catch ex As Exception

            Throw ex
        Finally
            Out.Info("subSetWidth() end")
        End Try
    End Sub
#End Region

#Region "＜バージョンのチェック＞"
    ''' <summary>
    ''' バージョンのチェック
    ''' </summary>
    ''' 
    Private Function funcVerChk(strVer1 As String, strVer2 As String) As Integer
        Try
            Dim VerSplit1 As String()
            Dim VerSplit2 As String()
            Dim iCount1 As Integer
            Dim strSplit1 As String
            Dim strSplit2 As String
            ' A version with no dot gives Invalid (2) without comparing anything. A Nothing
            ' argument makes Contains throw, and the Catch rethrows it.
            If Not strVer1.Contains(".") OrElse Not strVer2.Contains(".") Then
                Return ENM_VerCheck.Invalid
            End If
            VerSplit1 = strVer1.Split("."c)
            VerSplit2 = strVer2.Split("."c)
            ' A version with more segments counts as bigger whatever the digits are, so "1.2.0"
            ' compared with "1.3" gives Bigger.
            If VerSplit1.Count > VerSplit2.Count Then
                Return ENM_VerCheck.Bigger
            ElseIf VerSplit1.Count < VerSplit2.Count Then
                Return ENM_VerCheck.Smaller
            Else
                For iCount1 = 0 To VerSplit1.Count - 1
                    strSplit1 = VerSplit1(iCount1)
                    strSplit2 = VerSplit2(iCount1)
                    ' When two segments have the same position, the longer text is bigger. This
                    ' orders plain digit segments by number without parsing them, so "1.10"
                    ' against "1.9" gives Bigger because "10" has two characters.
                    If strSplit1.Length > strSplit2.Length Then
                        Return ENM_VerCheck.Bigger
                    ElseIf strSplit1.Length < strSplit2.Length Then
                        Return ENM_VerCheck.Smaller
                    Else
                        ' Segments of equal length are compared as text. Only when they are equal
                        ' does the loop go on to the next segment.
                        If strSplit1.CompareTo(strSplit2) < 0 Then
                            Return ENM_VerCheck.Smaller
                        ElseIf strSplit1.CompareTo(strSplit2) > 0 Then
                            Return ENM_VerCheck.Bigger
                        End If
                    End If
                Next

            End If
            ' This is reached only when every segment matches in both length and text.
            Return ENM_VerCheck.EQUAL
        Catch ex As Exception

            Throw ex
        End Try

    End Function

#End Region

    ''' <summary>
    ''' The form's Load event only calls subLoading.
    ''' </summary>
    Private Sub A_Compounding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        subLoading()
    End Sub

End Class
