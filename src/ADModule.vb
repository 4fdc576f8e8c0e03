''' <summary>
''' Holds the session state of one run of the program as module-wide fields and fills them from the
''' command line and the database. Main first parses the tagged command-line string into the
''' connection and session fields. It then loads the company name, derives the database name and
''' build stamp, and opens the ADBranches form. Every query helper builds SQL text and passes it
''' with dsnCompType and dsnCompStr to GetData, so Para2Var must run before any of them. InitBranch
''' reads sUserType, which InitUser sets.
''' </summary>
Module ADModule
    'SESSION (form tag and host) ..
    Public dsnCompType As String
    Public dsnCompStr As String
    Public sMenudesc As String
    Public sFormname As String
    Public sFormpara As String
    Public sAccess As String
    Public sLinkDoc As String
    Public sComponentPath As String
    Public sConnName As String
    Public sRelDTTM As String

    'ADCOMPANY ..
    Public sCompCode As Double = 0
    Public sCompName As String
    Public sCompStup As Integer
    Public sCompLogo As String
    Public sCompBg As String

    'ADYEARS..
    Public sYearId As String
    Public sYearFrom As Date
    Public sYearTo As Date
    Public sYearTag As String
    Public sYearStup As Integer
    Public sYearPerdExists As Integer

    'ADBRANCHES ..
    Public sBranStup As Integer
    Public sBranCode As Double
    Public sBranDesc As String
    Public sTranCurr As String
    Public sBaseCurr As String
    Public sDefaExrate As Double
    Public sAddress As String
    Public scity As String
    Public scountry As String
    Public sntnno As String
    Public sgstno As String
    Public semailid As String
    Public stelno As String
    Public sMobileNo As String
    Public sPrntLogo As Integer
    Public sDispBg As Integer

    'ADUSERS ..
    Public sUserId As String
    Public sUserpwd As String
    Public sUserName As String
    Public sUserGroup As String
    Public sUserTag As String
    Public sUserType As String
    Public sSuperUserid As String
    Public sSuperUserpwd As String
    Public sUserstup As Integer
    Public sUserDesg As String
    Public sUserDept As String
    Public sUserDeptDesc As String

    'IC DEPT..
    Public sCashCode As String
    Public sBankCode As String
    Public sPcshCode As String
    Public sPnLCode As String
    Public sEnaPnlExc As String
    Public sVextDays As Double
    Public sVisaDays As Double
    Public sTicktIncm As String
    Public sFundCode As String
    Public sIsFundActive As Integer
    Public sFundRate As Double
    Public sPrntSign As Integer
    Public sPostDate As String
    Public sAcctPwd As String

    'Datatables..
    Public DTBranches As DataTable
    Public DTItems As DataTable

    ''' <summary>
    ''' Scratch text for SQL. Each query builder below overwrites it and hands it to GetData within
    ''' the same call, so its value carries no meaning between calls.
    ''' </summary>
    Private mQuery As String

    Public Sub Main()
        ' Command() gives the raw command-line text. The connection string must be parsed from it
        ' before InitComp or any other query can reach the database.
        Para2Var(Command())
        InitComp()
        sComponentPath = Application.StartupPath
        ' Keeps only the Database part of the connection string. For example, a string holding
        ' Database=erp gives erp.
        sConnName = New MySqlConnector.MySqlConnectionStringBuilder(dsnCompStr).Database
        ' Build stamp taken from the executable's last write time, as year, month and day followed
        ' by hours and minutes.
        sRelDTTM = Format(System.IO.File.GetLastWriteTime(Application.ExecutablePath), "yyyyMMdd HH:mm")
        Application.Run(New ADBranches)
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlStr(ByVal mValue As Object) As String
        SqlStr = Replace(CStr(mValue), "'", "''")
    End Function

    Public Function Get_MenuAuth_Desc(ByVal mTagName As String) As DataTable
        ' The where clause filters on b.menudesc, so only rows whose menu exists and carries the
        ' given description come back, despite the left join.
        mQuery = "select a.* from (ADUserAuth a left join admenu b on b.menuid=a.menuid) where a.userid='" + SqlStr(sUserId) + "' and b.menudesc='" + SqlStr(mTagName) + "' "
        Get_MenuAuth_Desc = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Sub InitUser()
        ' Default type, kept when the user has no adusers row or its usertype is null.
        sUserType = "O"
        Dim mdt As DataTable

        mdt = GetData(dsnCompType, dsnCompStr, "Select * from adusers where userid='" + SqlStr(sUserId) + "' ")
        If mdt.Rows.Count > 0 Then
            If IsDBNull(mdt.Rows(0)("usertype")) Then
            Else
                sUserType = mdt.Rows(0)("usertype")
            End If
        End If
    End Sub

    Public Sub InitComp()
        Dim mdt As DataTable

        mQuery = "Select * from adcompany "
        mdt = GetData(dsnCompType, dsnCompStr, mQuery)
        If mdt.Rows.Count > 0 Then
            ' Only the first company row is read. sCompName stays unchanged when there is no row
            ' or its name is null.
            If IsDBNull(mdt.Rows(0)("compname")) Then
            Else
                sCompName = mdt.Rows(0)("compname")
            End If
        End If
    End Sub

    Public Sub InitBranch()
        Dim mdt As DataTable
        Dim mWhere As Boolean

        ' Cleared first so that a branch code with no matching row leaves an empty description.
        sBranDesc = ""

        mQuery = "Select * from adbranches where brancode=" & sBranCode & " "
        mdt = GetData(dsnCompType, dsnCompStr, mQuery)
        mWhere = mdt.Rows.Count > 0
        If mWhere = True Then
            ' A null becomes "" and Val("") is 0, so a null brancode resets sBranCode to 0.
            sBranCode = Val(IIf(IsDBNull(mdt.Rows(0)("brancode")) = True, "", mdt.Rows(0)("brancode")))
            sBranDesc = Trim(IIf(IsDBNull(mdt.Rows(0)("brandesc")) = True, "", mdt.Rows(0)("brandesc")))
        End If
        mQuery = "select a.brancode,a.brandesc from (adbranches a left join aduserbrans b on b.brancode=a.brancode) "
        ' Because the where clause tests b.userid, only branches the user is linked to in
        ' aduserbrans through a non-cancelled link come back.
        mQuery = mQuery + "where (b.iscancel is null or b.iscancel<=0) and b.userid='" + SqlStr(sUserId) + "' order by a.brandesc "
        ' User types S and A get every non-cancelled branch instead of the linked list.
        mWhere = (sUserType = "S" Or sUserType = "A")
        If mWhere = True Then
            mQuery = "select brancode,brandesc from adbranches where (iscancel is null or iscancel<=0) order by brandesc "
        End If
        DTBranches = GetData(dsnCompType, dsnCompStr, mQuery)
    End Sub

    Public Function Get_Dashboards() As DataTable
        Get_Dashboards = GetData(dsnCompType, dsnCompStr, "select * from addashboards where (iscancel is null or iscancel<=0) order by dbname")
    End Function

    Public Function getBranches() As DataTable
        getBranches = GetData(dsnCompType, dsnCompStr, "select brandesc,brancode from adbranches order by brandesc")
    End Function

    Public Function getModules() As DataTable
        getModules = GetData(dsnCompType, dsnCompStr, "select distinct moduleid from admenu order by 1")
    End Function

    Public Function getDepts() As DataTable
        getDepts = GetData(dsnCompType, dsnCompStr, "select deptcode,deptdesc from icdept order by deptdesc")
    End Function

    Public Function getUsers() As DataTable
        getUsers = GetData(dsnCompType, dsnCompStr, "select userid from adusers order by userid")
    End Function

    Public Function Get_Modules() As DataTable
        Get_Modules = GetData(dsnCompType, dsnCompStr, "select distinct moduleid from admenu where (iscancel is null or iscancel<=0) order by moduleid")
    End Function

    Public Function GetADUserDashboards(ByVal MUserID) As DataTable
        mQuery = "select * from aduserdb where (iscancel is null or iscancel<=0) "
        ' A blank or whitespace-only ID drops the user filter and returns every non-cancelled
        ' dashboard row.
        If Len(Trim(MUserID)) <> 0 Then mQuery = mQuery + "and userid='" & SqlStr(MUserID) & "' "
        mQuery = mQuery + "order by dbname "
        GetADUserDashboards = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Function GetADUsers(ByVal MUserID) As DataTable
        mQuery = "select * from adusers where (iscancel is null or iscancel<=0) and (inactive is null or inactive<=0) "
        ' Same rule as above: a blank ID lists every active, non-cancelled user.
        If Len(Trim(MUserID)) <> 0 Then mQuery = mQuery + "and userid='" & SqlStr(MUserID) & "' "
        mQuery = mQuery + "order by userid "
        GetADUsers = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Sub Para2Var(ByVal s_formtag)
        ' Every field is reset first, then each tag's content replaces it. A missing tag yields an
        ' empty string, so sAccess ends up empty rather than 11111 when ACCESS is absent.
        dsnCompType = ""
        dsnCompStr = ""
        sCompCode = 0
        sBranCode = 0
        sUserId = ""
        sMenudesc = ""
        sFormname = ""
        sFormpara = ""
        sYearId = ""
        sAccess = "11111"
        sLinkDoc = ""

        dsnCompType = GetElement(s_formtag, "<CTYPE>", "</CTYPE>")
        dsnCompStr = GetElement(s_formtag, "<CSTR>", "</CSTR>")
        ' The tag text is converted to Double on assignment, so <CID>3</CID> gives 3.
        sCompCode = GetElement(s_formtag, "<CID>", "</CID>")
        sBranCode = GetElement(s_formtag, "<BID>", "</BID>")
        sUserId = GetElement(s_formtag, "<UID>", "</UID>")
        sMenudesc = GetElement(s_formtag, "<MDES>", "</MDES>")
        sFormname = GetElement(s_formtag, "<FNAM>", "</FNAM>")
        sFormpara = GetElement(s_formtag, "<FPAR>", "</FPAR>")
        sYearId = GetElement(s_formtag, "<YID>", "</YID>")
        sAccess = GetElement(s_formtag, "<ACCESS>", "</ACCESS>")
        sLinkDoc = GetElement(s_formtag, "<LINKDOC>", "</LINKDOC>")
    End Sub

    Public Function GetADCompany(ByVal MCompCode) As DataTable
        mQuery = "select * from adcompany where (iscancel is null or iscancel<=0) "
        ' A code of 0 means no company filter.
        If MCompCode <> 0 Then mQuery = mQuery + "and compcode=" & MCompCode & " "
        mQuery = mQuery + "order by compcode "
        GetADCompany = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Function GetADYears(ByVal MYearID) As DataTable
        mQuery = "select yearid from ADYears where (iscancel is null or iscancel<=0) "
        ' A blank ID lists all years, newest ID first.
        If Len(Trim(MYearID)) <> 0 Then mQuery = mQuery + "and yearid='" & SqlStr(MYearID) & "' "
        mQuery = mQuery + "order by yearid desc "
        GetADYears = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Function GetADBranches(ByVal MBranCode) As DataTable
        mQuery = "select * from ADBranches where (iscancel is null or iscancel<=0) "
        ' A code of 0 returns all non-cancelled branches.
        If MBranCode <> 0 Then mQuery = mQuery + "and brancode=" & MBranCode & " "
        mQuery = mQuery + "order by brandesc "
        GetADBranches = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Function Get_Branch_Accounts(ByVal MBranCode) As DataTable
        mQuery = "Select a.acctcode,a.acctdesc,b.alowview "
        ' The account table name is glaccts followed by sYearTag, so the year tag picks which
        ' table is read.
        mQuery = mQuery + "From glaccts" & sYearTag & " a "
        ' The join matches on branch and account only. alowview is null for accounts that have no
        ' ADUserAccts row.
        mQuery = mQuery + "left join ADUserAccts b on b.brancode=" & Val(MBranCode) & " and b.acctcode=a.acctcode "
        ' Only accounts with ctrldetl = 2 that are not cancelled are listed.
        mQuery = mQuery + "where a.brancode=" & Val(MBranCode) & " and a.ctrldetl=2 and (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery + "order by a.acctcode "
        Get_Branch_Accounts = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

    Public Function GetADPeriods() As DataTable
        ' Newest period first, ordered by perdid.
        GetADPeriods = GetData(dsnCompType, dsnCompStr, "select perioddesc from adperiods order by perdid desc ")
    End Function

    Public Function GetADSetup(ByVal MBranCode) As DataTable
        mQuery = "select * from ADSetup where (iscancel is null or iscancel<=0) "
        ' A code of 0 returns setup rows for all branches, in no set order.
        If MBranCode <> 0 Then mQuery = mQuery + "and brancode=" & Val(MBranCode) & " "
        GetADSetup = GetData(dsnCompType, dsnCompStr, mQuery)
    End Function

End Module
