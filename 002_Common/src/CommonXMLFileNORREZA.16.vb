' Holds two structures of contact and approval text for a publisher and a confirmer, with English
' and local variants of names, departments, titles, addresses and comments. Neither structure has
' a constructor, so a new or default instance holds Nothing in each string. Callers must call
' subNew on an instance before reading its fields if they need empty strings instead.
Option Strict Off
Option Explicit On


Partial Public Class CommonXMLFileNORREZA
    Partial Public Structure struPublisherInfo

        ''' <summary>
        ''' Resets each field listed here to String.Empty. Called on a variable, it changes that
        ''' variable in place; called on a copy, such as an item read from a List, the original is
        ''' left unchanged.
        ''' </summary>
        Public Sub subNew()
            都道府県ローカル = String.Empty '都道府県ローカル
            番地ローカル = String.Empty '番地ローカル
            発行者名ローカル = String.Empty '発行者名ローカル
            整理番号 = String.Empty '整理番号
            作成日 = String.Empty '作成日
            会社名英 = String.Empty '会社名英
            機関ID = String.Empty       '機関ID
            会社ID = String.Empty '会社ID
            部署名ローカル = String.Empty '部署名ローカル
            市町村ローカル = String.Empty '市町村ローカル
            部署名英 = String.Empty '部署名英
            市町村英 = String.Empty '市町村英
            電話番号 = String.Empty '電話番号
            emailアドレス = String.Empty 'emailアドレス
            役職英 = String.Empty '役職英
            役職ローカル = String.Empty '役職ローカル
            発行者英 = String.Empty '発行者英
            会社名ローカル = String.Empty '会社名ローカル
            内線番号 = String.Empty '内線番号
            番地英 = String.Empty '番地英
            都道府県英 = String.Empty '都道府県英
            国 = String.Empty '国
            郵便番号 = String.Empty '郵便番号
            コメント英 = String.Empty 'コメント英
            コメントローカル = String.Empty 'コメントローカル
            エリア = String.Empty 'エリア
        End Sub
    End Structure

    ''' <summary>
    ''' Dim members inside a Structure are Public, so every field here can be read and written
    ''' directly by callers.
    ''' </summary>
    Public Structure struConfirmerInfo
        Dim 承認者名英 As String '承認者英
        Dim 役職英 As String '役職英
        Dim emailアドレス As String 'emailアドレス
        Dim 電話番号 As String '電話番号
        Dim 内線番号 As String '内線番号
        Dim 番地英 As String '番地英
        Dim 市町村英 As String '市町村英
        Dim 都道府県英 As String '都道府県英
        Dim 国 As String '国
        Dim 郵便番号 As String '郵便番号
        Dim コメント英 As String 'コメント英
        ''' <summary>
        ''' 承認日 is kept as plain text like the other fields, so no date format is checked here.
        ''' </summary>
        Dim 承認日 As String '承認日

        Dim 承認者名ローカル As String '承認者名ローカル
        Dim 部署名英 As String '部署英
        Dim 部署名ローカル As String '部署ローカル
        Dim 役職ローカル As String '役職ローカル
        Dim 番地ローカル As String '番地ローカル
        Dim 市町村ローカル As String '市町村ローカル
        Dim 都道府県ローカル As String '都道府県ローカル
        Dim コメントローカル As String 'コメントローカル

        ''' <summary>
        ''' Sets all twenty fields to String.Empty: the twelve declared above the blank line plus
        ''' the eight below it.
        ''' </summary>
        Public Sub subNew()
            承認者名英 = String.Empty
            役職英 = String.Empty
            emailアドレス = String.Empty
            電話番号 = String.Empty
            内線番号 = String.Empty
            番地英 = String.Empty
            市町村英 = String.Empty
            都道府県英 = String.Empty
            国 = String.Empty
            郵便番号 = String.Empty
            コメント英 = String.Empty
            承認日 = String.Empty
            承認者名ローカル = String.Empty
            部署名英 = String.Empty
            部署名ローカル = String.Empty
            役職ローカル = String.Empty
            番地ローカル = String.Empty
            市町村ローカル = String.Empty
            都道府県ローカル = String.Empty
            コメントローカル = String.Empty
        End Sub
    End Structure
End Class
