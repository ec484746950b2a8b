' Loads two lookup tables for the regulation form from the SQLite database found at
' CommonUtils.P_strDataPath plus P_strDbName. subGetAreaSubstance fills areaSubstanceDataTable
' with the regulated substances of the areas listed in strAreaIds, limited to the current IEC
' substance list version and labelled in the user's language. subGetAreaReguration copies every
' row of M_ARIA_REGURATION into mdtbAreaReguration. Both methods share the form's sqlite field,
' which each call replaces with a fresh helper, opens, and closes in Finally. strAreaIds must be
' set before subGetAreaSubstance runs, and errors from either method reach the caller.
Option Explicit On
Option Strict Off

Imports Common
Imports Common.CommonLog
Imports Common.CommonUtils
Imports Common.SQLiteDBHelper
Imports Common.MessageUtils
Imports ChoiceObject
Imports GrapeCity.Win.Editors
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SQLite
Imports System.Text
Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

    '★変数定義
    '地域規制有害化生物Table

    '地域規制Table
    '検索地域リスト

    ''' <summary>
    ''' 地域規制有害化生物を取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subGetAreaSubstance()
        Loggers.Out.Info("subGetAreaSubstance() start")
        Dim strSQLBuf As New StringBuilder

        Try
            ' A new helper is built on every call, so any earlier instance held in the shared
            ' field is replaced. Finally below closes this one whether or not the query succeeds.
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            Dim parameterArray(0) As SQLiteParameter
            ' One named parameter serves both halves of the UNION ALL, because @IEC_DB_VER appears
            ' in each. It binds the current IEC substance list version, so only regulation rows
            ' linked to that version through M_IEC_RELATION come back.
            parameterArray(0) = New SQLiteParameter("@IEC_DB_VER", CommonUtils.P_IECSubStanceListCurVersion)

            With strSQLBuf
                ' The first half returns group substances (CHEMICAL_TYPE 'G') from
                ' M_AREA_SUBSTANCE with their area regulation details. The second half adds single
                ' chemicals ('C') taken straight from M_AREA_INFO.
                .Append("SELECT                             ")
                .Append("        MAS.CHEMICAL_TYPE          ")
                .Append("        ,MAS.CHEMICAL_CD           ")
                .Append("        ,MAS.CAS_NO                ")
                .Append("        ,MAS.METAL_CONVERSION      ")
                .Append("        ,MAI.AREA_ID               ")
                .Append("        ,MAI.NS_REPORT_ID          ")
                .Append("        ,MAI.SORT_NO               ")
                .Append("        ,MAI.REPORT_ID             ")
                .Append("        ,MAI.CHEMICAL_TYPE         ")
                .Append("        ,MAI.CHEMICAL_CD           ")
                .Append("        ,MAI.CONVERT_FLAG          ")

                '地域化学物質名
                Select Case CommonUtils.P_strLanName
                    ' The language only changes which suffixed column is read. The AS aliases keep
                    ' the result column names the same for Chinese (_C), Japanese (_J) and English
                    ' (_E), so readers of the table need not know the language.
                    Case "Chinese"
                        .Append("        ,MAI.REGULATION_NAME_C AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_C AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_C AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_C AS REPORTING_TRESHOLD_NAME ")
                    Case "Japanese"
                        .Append("        ,MAI.REGULATION_NAME_J AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_J AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_J AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_J AS REPORTING_TRESHOLD_NAME ")
                    Case "English"
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                    ' Any other language setting falls back to the English columns.
                    Case Else
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                End Select
                ' The English report text is selected again under its own name, so it is available
                ' whatever the display language is.
                .Append("        ,MAI.REPORT_APP_E AS REPORT_APP_E ")

                '申請対象
                .Append("        ,MAI.REGULATION_TYPE       ")

                'DENOMINATOR
                .Append("        ,MAI.DENOMINATOR           ")

                '申告閾値
                .Append("        ,MAI.REPORTING_TRESHOLD    ")

                .Append("        ,MAI.CONVERT_TYPE          ")
                .Append("        ,MAI.CNV_MATERIAL_IDENTIFICATION          ")
                .Append("FROM                               ")
                .Append("    M_AREA_SUBSTANCE MAS           ")
                ' The LEFT JOIN keeps substance rows that have no match, but the AREA_ID IN filter
                ' below rejects their NULL AREA_ID. Only substances with regulation info for a
                ' requested area survive.
                .Append("    LEFT JOIN                      ")
                .Append(" (SELECT MAI1.*                                               ")
                .Append("             FROM   M_AREA_INFO MAI1, M_IEC_RELATION MIR      ")
                .Append("             WHERE  MAI1.AREA_ID = MIR.AREA_ID                ")
                .Append("                    AND MAI1.NS_REPORT_ID = MIR.NS_REPORT_ID  ")
                .Append("                    AND MAI1.REPORT_ID = MIR.REPORT_ID        ")
                .Append("                    AND MIR.IEC62474_DB_VER = @IEC_DB_VER) MAI   ")
                .Append("    ON  MAS.CHEMICAL_TYPE = MAI.CHEMICAL_TYPE ")
                .Append("        AND MAS.CHEMICAL_CD = MAI.CHEMICAL_CD ")
                .Append("WHERE MAS.CHEMICAL_TYPE = 'G'                 ")
                ' strAreaIds is pasted between a single pair of quotes, so it must already carry
                ' the inner separators. A value of 01','02 produces IN ('01','02'), and a lone ID
                ' such as 01 produces IN ('01').
                .Append("    AND MAI.AREA_ID IN ('" & strAreaIds & "') ")

                ' UNION ALL matches columns by position, so both SELECT lists must keep the same
                ' count and order. The result column names come from the first half.
                .Append("UNION ALL                          ")
                .Append("SELECT                             ")
                .Append("        MAI.CHEMICAL_TYPE          ")
                ' 'C' rows have no M_AREA_SUBSTANCE entry. The first CHEMICAL_CD slot is therefore
                ' blank, MAI.CHEMICAL_CD fills the CAS_NO position, and METAL_CONVERSION is fixed
                ' to '1'.
                .Append("        ,'' AS CHEMICAL_CD         ")
                .Append("        ,MAI.CHEMICAL_CD           ")
                .Append("        ,'1' AS METAL_CONVERSION   ")
                .Append("        ,MAI.AREA_ID               ")
                .Append("        ,MAI.NS_REPORT_ID          ")
                .Append("        ,MAI.SORT_NO               ")
                .Append("        ,MAI.REPORT_ID             ")
                .Append("        ,MAI.CHEMICAL_TYPE         ")
                .Append("        ,MAI.CHEMICAL_CD           ")
                .Append("        ,MAI.CONVERT_FLAG          ")

                '地域化学物質名
                Select Case CommonUtils.P_strLanName
                    Case "Chinese"
                        .Append("        ,MAI.REGULATION_NAME_C AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_C AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_C AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_C AS REPORTING_TRESHOLD_NAME ")
                    Case "Japanese"
                        .Append("        ,MAI.REGULATION_NAME_J AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_J AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_J AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_J AS REPORTING_TRESHOLD_NAME ")
                    Case "English"
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                    Case Else
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                End Select
                ' Mirrors the extra English column of the first half, so the column positions
                ' still line up.
                .Append("        ,MAI.REPORT_APP_E AS REPORT_APP_E ")

                '申請対象
                .Append("        ,MAI.REGULATION_TYPE       ")

                'DENOMINATOR
                .Append("        ,MAI.DENOMINATOR           ")

                '申告閾値
                .Append("        ,MAI.REPORTING_TRESHOLD    ")

                .Append("        ,MAI.CONVERT_TYPE          ")
                .Append("        ,MAI.CNV_MATERIAL_IDENTIFICATION          ")
                .Append("FROM                               ")
                ' Here the version filter is an inner join written in the WHERE clause. 'C' rows
                ' with no M_IEC_RELATION row for the current version are dropped.
                .Append("    M_AREA_INFO MAI, M_IEC_RELATION MIR       ")
                .Append("WHERE MAI.CHEMICAL_TYPE = 'C'                 ")
                .Append("    AND MAI.AREA_ID IN ('" & strAreaIds & "') ")
                .Append("    AND MAI.AREA_ID = MIR.AREA_ID             ")
                .Append("    AND MAI.NS_REPORT_ID = MIR.NS_REPORT_ID   ")
                .Append("    AND MAI.REPORT_ID = MIR.REPORT_ID         ")
                .Append("    AND MIR.IEC62474_DB_VER = @IEC_DB_VER")
            End With

            ' The rows of both halves are loaded together into the form-level
            ' areaSubstanceDataTable.
            sqlite.subExecuteDataTable(strSQLBuf.ToString(), parameterArray, areaSubstanceDataTable)
        Catch ex As Exception
            Throw ex
        Finally
            ' The Nothing check covers a first call whose helper constructor threw before the
            ' field was ever assigned.
            If sqlite IsNot Nothing Then sqlite.subCloseDB()
            'ログ出力
            Loggers.Out.Info("subGetAreaSubstance() end")
        End Try
    End Sub

    ''' <summary>
    ''' 地域規制を取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subGetAreaReguration()
        Loggers.Out.Info("subGetAreaReguration() start")
        Dim strSQLBuf As New StringBuilder

        Try
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            ' Declaring an upper bound of -1 creates a zero-length array, so the query runs with
            ' no parameters while still matching the helper's signature.
            Dim parameterArray(-1) As SQLiteParameter

            With strSQLBuf
                ' There is no WHERE clause. Every area regulation row is loaded regardless of
                ' strAreaIds or the IEC version, and USE_ID and INPUT_FLAG are left for the caller
                ' to interpret.
                .Append("SELECT                 ")
                .Append("     AREA_ID           ")
                .Append("   , NS_REPORT_ID      ")
                .Append("   , REGULATION_ID     ")
                .Append("   , USE_ID            ")
                .Append("   , INPUT_FLAG        ")
                .Append("FROM                   ")
                .Append("     M_ARIA_REGURATION ")
            End With

            ' Rows go into the form-level mdtbAreaReguration. This method does not read anything
            ' set by subGetAreaSubstance, so the two can run in either order.
            sqlite.subExecuteDataTable(strSQLBuf.ToString(), parameterArray, mdtbAreaReguration)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closed in Finally like the substance query, so the connection is released even when
            ' the query throws.
            If sqlite IsNot Nothing Then sqlite.subCloseDB()
            'ログ出力
            Loggers.Out.Info("subGetAreaReguration() end")
        End Try
    End Sub

End Class
