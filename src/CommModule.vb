Imports System.Data.SqlClient
Imports MySqlConnector

Module CommModule
    Private TmpCm As New SqlCommand
    Private TmpDr As SqlDataReader
    Private mQuery As String

    ' Data access: every call opens its own connection on the given connection string. The
    ' company type names the provider; only MYSQL is served, so it is not looked at.
    Public Function GetData(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_query As String) As DataTable
        ' Starts with an empty table so that a failed fill still returns an object with zero rows.
        GetData = New DataTable
        Try
            Using mConn As New MySqlConnection(m_compstr)
                Using mAdapter As New MySqlDataAdapter(m_query, mConn)
                    ' Fill opens and closes the connection itself, so no explicit Open is needed
                    ' here.
                    mAdapter.Fill(GetData)
                End Using
            End Using
        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so callers only see an empty result.
            MsgBox(ex.Message, , "ERROR")
            GetData = New DataTable
        End Try
    End Function

    Public Function Exec_SQL(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_query As String) As String
        ' Returns an empty string on success and the exception message on failure, so callers test
        ' for a non-empty result.
        Exec_SQL = ""
        Try
            Using mConn As New MySqlConnection(m_compstr)
                mConn.Open()
                Using mCmd As New MySqlCommand(m_query, mConn)
                    mCmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            Exec_SQL = ex.Message
        End Try
    End Function

    Public Function Check_TranExist(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_table As String, ByVal m_where As String) As Boolean
        mQuery = "select * from " & m_table & " where " & m_where
        ' True when at least one row matches. A failed query also gives False because GetData
        ' returns an empty table. The table name and condition are inserted as given.
        Check_TranExist = GetData(m_comptype, m_compstr, mQuery).Rows.Count > 0
    End Function

    Public Function calcDiv(ByVal f_numeric1 As Double, ByVal f_numeric2 As Double) As Double
        ' Returns 0 when either operand is 0. For example, 5 and 0 give 0 rather than infinity.
        If f_numeric1 <> 0 And f_numeric2 <> 0 Then
            calcDiv = f_numeric1 / f_numeric2
            Exit Function
        Else
            calcDiv = 0
            Exit Function
        End If
    End Function

    Public Function DecText(ByVal mtext) As String
        Dim i As Integer

        DecText = ""
        For i = 1 To mtext.ToString.Length
            ' Shifts each character code down by 10, undoing EncText, so "k" (107) becomes "a"
            ' (97).
            DecText = DecText + Chr(Asc(Mid(mtext, i, 1)) - 10)
        Next i
    End Function

    Public Function EncText(ByVal mtext) As String
        Dim i As Integer

        EncText = ""
        For i = 1 To mtext.ToString.Length
            ' Shifts each character code up by 10, so "a" (97) becomes "k" (107).
            EncText = EncText + Chr(Asc(Mid(mtext, i, 1)) + 10)
        Next i
    End Function

    Public Function EncPwd(ByVal m_pwd) As String
        Dim i As Integer

        EncPwd = ""
        For i = 1 To Len(m_pwd)
            ' Upper-cases each character and then shifts its code up by 1, so "a" becomes "B".
            EncPwd = EncPwd + Chr(Asc(UCase(Mid(m_pwd, i, 1))) + 1)
        Next i
    End Function

    Public Function DecPwd(ByVal m_pwd) As String
        Dim i As Integer

        DecPwd = ""
        For i = 1 To Len(m_pwd)
            ' Shifts each upper-cased code down by 1, so DecPwd(EncPwd(x)) gives x in upper case.
            DecPwd = DecPwd + Chr(Asc(UCase(Mid(m_pwd, i, 1))) - 1)
        Next i
    End Function

    Public Function GetProp(ByVal bran_code As Decimal, ByVal prop_name As String) As String
        Dim mdt As DataTable
        Dim i As Integer

        ' Reads the whole adconfig table on every call and scans it in order. The first row
        ' matching both branch and name wins; otherwise the result stays empty.
        mdt = GetData(dsnCompType, dsnCompStr, "select * from adconfig")
        GetProp = ""
        For i = 0 To mdt.Rows.Count - 1
            ' Only prop_name is upper-cased, so a stored propname must already be upper case to
            ' match.
            If CDbl(bran_code) = Val(mdt.Rows(i)("brancode")) And UCase(prop_name) = mdt.Rows(i)("propname") Then
                GetProp = mdt.Rows(i)("propvalue")
                Exit For
            End If
        Next i
    End Function

    Public Function GetElement(ByVal m_string As String, ByVal m_elementfm As String, ByVal m_elementto As String) As String
        Dim mIndex, mIndex1, mLen As Decimal
        Dim mElement As String

        If IsDBNull(m_string) = True Or IsDBNull(m_elementfm) = True Or IsDBNull(m_elementto) = True Then
            GetElement = ""
            Exit Function
        End If

        If Len(Trim(m_string)) <= 0 Or Len(Trim(m_elementfm)) <= 0 Or Len(Trim(m_elementto)) <= 0 Then
            GetElement = ""
            Exit Function
        End If

        ' A string no longer than the opening tag cannot hold the tag plus content.
        If Len(Trim(m_string)) <= Len(Trim(m_elementfm)) Then
            GetElement = ""
            Exit Function
        End If

        ' The tag search ignores case, but the returned content keeps its original case.
        If UCase(m_string).Contains(UCase(m_elementfm)) = True Then
            mIndex = m_string.ToUpper().IndexOf(UCase(m_elementfm))
            ' IndexOf is zero-based and Mid is one-based, so adding the tag length plus 1 gives
            ' Mid's position for the first character after the tag. In <UID>ab</UID> the tag is at
            ' 0 and the content starts at 6.
            mIndex = mIndex + Len(m_elementfm) + 1
            ' Searching from mIndex - 1 finds the closing tag after the content. Its zero-based
            ' index equals the one-based position of the last content character, 7 in the example,
            ' so mLen = 7 - 6 + 1 = 2 and Mid returns ab.
            mIndex1 = m_string.ToUpper().IndexOf(UCase(m_elementto), CInt(mIndex) - 1)
            mLen = mIndex1 - mIndex + 1
            ' An empty element such as <UID></UID> puts the closing tag at 5, before mIndex 6, and
            ' returns an empty string. A missing closing tag (-1) does the same.
            If mIndex1 >= mIndex Then
                mElement = Mid(m_string, mIndex, mLen)
                GetElement = mElement
                Exit Function
            Else
                GetElement = ""
                Exit Function
            End If
        Else
            GetElement = ""
            Exit Function
        End If
    End Function

End Module
