' Maintains the branch records in the adbranches table: users find them through a searchable grid
' or previous/next buttons, add new ones and edit existing ones. Two VariantType fields form a
' small state machine. AddMode separates browsing from adding or editing, and CurRec says whether
' a stored branch is loaded. Each handler sets both fields, then calls RefrForm to fill or clear
' the fields and ActiForm, which calls ButtRefr, to lock fields and enable buttons, so that order
' matters. Saving inserts a bare row when the code does not exist yet, updates every column, and
' returns the form to a blank browse state.
Imports System.Data.OleDb
Imports System.IO.Directory
Imports System.Data.DataTable
Imports System.Reflection
Imports System.ComponentModel
Public Class ADBranches

   
    Dim ActiInit As VariantType
    ''' <summary>
    ''' VariantType.Empty (0) means no stored branch is shown and VariantType.Null (1) means one is
    ''' loaded or being edited; tests such as CurRec &gt; 0 and CurRec &lt;= 0 rely on these numeric
    ''' values.
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' VariantType.Empty (0) means browsing with fields read-only, and VariantType.Null (1) means
    ''' adding or editing; ActiForm turns this into read-only flags with AddMode &lt; 1.
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Counts validation failures during one save and is reset to 0 at the start of cmdsav_Click.
    ''' </summary>
    Dim misErrors As VariantType

    ''' <summary>
    ''' Shared scratch buffer for every SQL statement built here, so each method overwrites it
    ''' before it runs a query.
    ''' </summary>
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    '--------Find Help----
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    '------ Error Status------
    Dim mErrMessage As String

    ''' <summary>
    ''' Permission flags decoded from sAccess when the form loads.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    '-------------------------------------------------------------------
    Private Function SqlText(ByVal value As String) As String
        ' Strips single quotes rather than escaping them, doubles backslashes and trims, so "
        ' Shop's A\B " becomes "Shops A\\B" and stored text never contains apostrophes.
        Return Trim(Replace(Replace(value, "'", ""), "\", "\\"))
    End Function
    '-------------------------------------------------------------------
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key is read from the message's WParam rather than keyData.
        Dim keyCode As Keys = CType(msg.WParam.ToInt32(), Keys)
        Select Case keyCode
            Case Keys.Enter
                With Me.ActiveControl
                    ' Matches the exact runtime type name without regard to case, so controls
                    ' derived from these types fall to Case Else and keep the normal Enter
                    ' handling.
                    Select Case .GetType().Name.ToUpper
                        Case "TextBox".ToUpper
                            ' Enter is turned into Tab so focus moves to the next control in tab
                            ' order; returning True keeps the Enter key from reaching the control
                            ' itself.
                            SendKeys.Send("{tab}")
                            Return True
                        Case "ComboBox".ToUpper
                            SendKeys.Send("{tab}")
                            Return True
                        Case "DateTimePicker".ToUpper
                            SendKeys.Send("{tab}")
                            Return True
                        Case Else
                            Return MyBase.ProcessCmdKey(msg, keyData)
                    End Select
                End With
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function 'ProcessCmdKey
    '-------------------------------------------------------------------
    Private Sub ADBranches_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sver As String = ""
        Dim sComp As String = Me.GetType.Assembly.GetName.Name
        Dim sPath As String
        Dim vers As Object
        Dim sFileName As String

        ' The version comes from a DLL in sComponentPath named after this assembly; if that file
        ' is absent, sver stays empty and the title ends with "Ver. ".
        sFileName = sComp + ".dll"
        sPath = sComponentPath + "\" + sFileName
        If System.IO.File.Exists(sPath) Then
            vers = FileVersionInfo.GetVersionInfo(sComponentPath + "\" + sFileName)
            sver = vers.FileVersion.ToString
        End If

        Me.Text = sMenudesc + " @ " + sCompName + " (" + sUserId + ") Ver. " + sver
       
        ToolStripLabel1.Text = "Connection: " + sConnName
        ToolStripLabel4.Text = "R:" + sRelDTTM

        ' sAccess is read by position: "1101" allows add, edit and print but not delete, and a
        ' shorter string makes the missing positions False because Mid$ returns an empty string.
        AlowAdd = Mid$(sAccess, 1, 1) = "1"
        AlowEdt = Mid$(sAccess, 2, 1) = "1"
        AlowDel = Mid$(sAccess, 3, 1) = "1"
        AlowPrnt = Mid$(sAccess, 4, 1) = "1"

        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty

        ' With AddMode and CurRec both Empty, FindNow fills the grid and RefrForm only clears the
        ' fields without querying, so the form opens blank in browse mode.
        FindNow()
        brancode.Text = 0
        RefrForm()
        ActiForm()
    End Sub
    '-------------------------------------------------------------------
    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        ' Starts the browser with the URL stored in the label's Tag.
        Process.Start("IEXPLORE.EXE", ToolStripLabel2.Tag.ToString)
        ToolStripLabel2.LinkVisited = True
    End Sub
    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        ' The Tag holds the address passed to the system's mail handler.
        Process.Start("mailto:" + ToolStripLabel3.Tag.ToString)
        ToolStripLabel3.LinkVisited = True
    End Sub
    '-------------------------------------------------------------------
    Private Sub RefrForm()
        Dim dtTmp As DataTable
        ' Fields are cleared when browsing or when starting a new record (AddMode Null, CurRec
        ' Empty); while an existing record is edited (both Null), the typed values are left alone.
        If AddMode = VariantType.Empty Or (AddMode = VariantType.Null And CurRec = VariantType.Empty) Then
            isCancel.Visible = False
            islocked.Visible = False

            brandesc.Text = ""
            address.Text = ""
            mobileno.Text = ""
            emailid.Text = ""
            telno.Text = ""
            city.Text = ""
            country.Text = ""
            fbrposid.Text = ""
            brancurrency.Text = ""
            ' targvalue is numeric, so it is reset to 0 rather than to an empty string.
            targvalue.Text = 0.0
            taxregno.Text = ""

            If CurRec <= 0 Then   ' Means form just got active
            Else
                ' Val turns blank or non-numeric text into 0, so the lookup then asks for
                ' brancode=0.
                mQuery = "select * from adbranches where brancode=" & Val(brancode.Text) & " "

                dtTmp = GetData(dsnCompType, dsnCompStr, mQuery)

                ' When no row matches, the fields stay as cleared above.
                If dtTmp.Rows.Count >= 1 Then

                    If IsDBNull(dtTmp.Rows(0)("isCancel")) Then
                        isCancel.Visible = False
                    Else
                        ' A positive isCancel marks a logically deleted branch; showing the label
                        ' also makes ButtRefr disable Edit.
                        If dtTmp.Rows(0)("isCancel") <= 0 Then ' Not Logically Deleted
                            isCancel.Visible = False
                        Else
                            isCancel.Visible = True
                        End If
                    End If


                    ' A null column leaves the field blank as cleared above; the same pattern
                    ' repeats for each column below.
                    If IsDBNull(dtTmp.Rows(0)("brandesc")) Then
                    Else
                        brandesc.Text = Trim(dtTmp.Rows(0)("brandesc"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("address")) Then
                    Else
                        address.Text = Trim(dtTmp.Rows(0)("address"))
                    End If
                    If IsDBNull(dtTmp.Rows(0)("telno")) Then
                    Else
                        telno.Text = Trim(dtTmp.Rows(0)("telno"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("mobileno")) Then
                    Else
                        mobileno.Text = Trim(dtTmp.Rows(0)("mobileno"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("emailid")) Then
                    Else
                        emailid.Text = Trim(dtTmp.Rows(0)("emailid"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("city")) Then
                    Else
                        city.Text = Trim(dtTmp.Rows(0)("city"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("country")) Then
                    Else
                        country.Text = Trim(dtTmp.Rows(0)("country"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("fbrposid")) Then
                    Else
                        fbrposid.Text = Trim(dtTmp.Rows(0)("fbrposid"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("brancurrency")) Then
                    Else
                        brancurrency.Text = Trim(dtTmp.Rows(0)("brancurrency"))
                    End If
                    If IsDBNull(dtTmp.Rows(0)("targvalue")) Then
                    Else
                        targvalue.Text = Val(dtTmp.Rows(0)("targvalue"))
                    End If

                    If IsDBNull(dtTmp.Rows(0)("taxregno")) Then
                    Else
                        taxregno.Text = Trim(dtTmp.Rows(0)("taxregno"))
                    End If

                End If
            End If
        Else
            ' Will not change Locked or Cancel Status
        End If
    End Sub
    '-------------------------------------------------------------------
    Private Sub ActiForm()
        ButtRefr()

        ' Every detail field is editable only while AddMode is Null (1).
        targvalue.ReadOnly = (AddMode < 1)
        address.ReadOnly = (AddMode < 1)
        city.ReadOnly = (AddMode < 1)
        telno.ReadOnly = (AddMode < 1)
        emailid.ReadOnly = (AddMode < 1)
        country.ReadOnly = (AddMode < 1)
        mobileno.ReadOnly = (AddMode < 1)
        fbrposid.ReadOnly = (AddMode < 1)
        brancurrency.ReadOnly = (AddMode < 1)
        taxregno.ReadOnly = (AddMode < 1)

        ' brancode is never typed by the user; it is generated on save or filled from the grid or
        ' the previous/next buttons.
        If AddMode = VariantType.Empty Then
            brancode.ReadOnly = True

            brandesc.ReadOnly = True
        Else
            brancode.ReadOnly = True
            brancode.TabStop = False

            brandesc.ReadOnly = False
            ' Focus goes to the branch name, the one field the save checks.
            brandesc.Focus()
        End If
    End Sub
    '-------------------------------------------------------------------
    Private Sub ButtRefr()
        ' Every button is disabled first and then re-enabled for the current mode; Exit stays
        ' enabled in both modes.
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True

        If AddMode = VariantType.Empty Then
            cmdNew.Enabled = AlowAdd
            ' Edit needs the permission, a loaded record (CurRec 1) and a branch that is neither
            ' cancelled nor locked.
            cmdEdt.Enabled = AlowEdt And CurRec > 0 And Not isCancel.Visible And Not islocked.Visible
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            ' While adding or editing, only Save, Revert and Exit are available, so New and Edit
            ' cannot restart the mode halfway.
            cmdSav.Enabled = True
            cmdRev.Enabled = True

        End If
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        ' A code of 0 tells cmdsav_Click to generate a new code; CurRec Empty with AddMode Null
        ' makes RefrForm clear the fields without loading anything.
        brancode.Text = 0
        CurRec = VariantType.Empty
        AddMode = VariantType.Null
        RefrForm()
        ActiForm()
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        ' RefrForm is not called, so the loaded values stay in place and ActiForm only unlocks
        ' them for editing.
        AddMode = Microsoft.VisualBasic.VariantType.Null
        CurRec = Microsoft.VisualBasic.VariantType.Null
        ActiForm()
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        misErrors = VariantType.Empty

        ' A name made up only of spaces also counts as missing.
        If misErrors <= 0 And Len(Trim(brandesc.Text)) <= 0 Then
            MsgBox("Branch Name not properly entered!", , "WARNING")
            misErrors += 1
        End If

        If misErrors > 0 Then
            brandesc.Focus()
            Exit Sub
        End If

        Dim dtTmp As DataTable

        ' A new code is the current maximum plus one: with a maximum of 7 it becomes 8, and on an
        ' empty table MAX returns null, so the code becomes 0 + 1 = 1.
        If Val(brancode.Text) <= 0 Then
            brancode.Text = 0
            mQuery = "Select max(brancode) as MaxCode From adbranches "

            dtTmp = GetData(dsnCompType, dsnCompStr, mQuery)

            If dtTmp.Rows.Count >= 1 Then
                If Not IsDBNull(dtTmp.Rows(0)("MaxCode")) Then
                    brancode.Text = dtTmp.Rows(0)("MaxCode")
                End If
            End If
            brancode.Text = Val(brancode.Text) + 1
        End If

        If misErrors <= 0 And Val(brancode.Text) <= 0 Then
            MsgBox("Code not properly generated!", , "WARNING")

            misErrors += 1
        End If

        If misErrors > 0 Then
            brandesc.Focus()
            Exit Sub
        End If

        mQuery = "brancode=" & Val(brancode.Text) & " "
        mErrMessage = ""

        ' When a row with this code already exists, the insert is skipped and control jumps
        ' straight to the update with mErrMessage still empty.
        If Check_TranExist(dsnCompType, dsnCompStr, "ADBranches", mQuery) Then
            GoTo AfterSave
        End If
        ' Only the key, iscancel 0, the creating user and a time stamp in yyyyMMdd HH:mm form are
        ' inserted; the other columns come from the update below, so both statements must succeed
        ' for a complete row.
        mQuery = "Insert Into ADBranches(brancode,iscancel,entruser,entrdttm) "
        mQuery += "Values(" & Val(brancode.Text) & ","
        mQuery += "0,'" & sUserId & "','" & Format(Now, "yyyyMMdd HH:mm") & "'"
        mQuery += ")"

        mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(mErrMessage)) <= 0 Then
            CurRec = Microsoft.VisualBasic.VariantType.Null
        Else
            MsgBox(mErrMessage)
            Exit Sub
        End If
AfterSave:
        If Len(Trim(mErrMessage)) <= 0 Then
            ' Every field is written again on each save: text goes through SqlText, targvalue
            ' through Val (non-numeric text gives 0), and iscancel is forced back to 0.
            mQuery = "Update ADBranches Set "
            mQuery += "brandesc='" & SqlText(brandesc.Text) & "',"
            mQuery += "address='" & SqlText(address.Text) & "',"
            mQuery += "telno='" & SqlText(telno.Text) & "',"
            mQuery += "mobileno='" & SqlText(mobileno.Text) & "',"
            mQuery += "emailid='" & SqlText(emailid.Text) & "',"
            mQuery += "city='" & SqlText(city.Text) & "',"
            mQuery += "country='" & SqlText(country.Text) & "',"
            mQuery += "fbrposid='" & SqlText(fbrposid.Text) & "',"

            mQuery += "brancurrency='" & SqlText(brancurrency.Text) & "',"


            mQuery += "taxregno='" & SqlText(taxregno.Text) & "',"
            mQuery += "targvalue=" & Val(targvalue.Text) & ","
            mQuery += "updtuser='" & sUserId & "',updtdttm='" & Format(Now, "yyyyMMdd HH:mm") & "',"
            mQuery += "iscancel=0 "
            mQuery += "Where brancode=" & Val(brancode.Text) & " "
            mErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If

        ' Returning to browse with no record makes FindNow reset brancode to 0 and reload the grid
        ' with the saved name, and makes RefrForm blank the fields.
        AddMode = VariantType.Empty
        CurRec = Microsoft.VisualBasic.VariantType.Empty

        FindNow()
        RefrForm()
        ActiForm()
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        ' Revert writes nothing; it drops the edits and returns to the same blank state as after
        ' loading.
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        brancode.Text = 0
        FindNow()
        RefrForm()
        ActiForm()
    End Sub
    '-------------------------------------------------------------------
    Private Sub Find_Now_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Find_Now.Click

        FindNow()
    End Sub '===== 
    '-------------------------------------------------------------------
    Private Sub FindNow()
        ' brancode goes back to 0 only while no stored branch is shown or edited (CurRec 0).
        If CurRec <= 0 Then brancode.Text = 0

        ' The aliases BranchId, BranchName and TargValue are the three columns that
        ' SetupGridFindView formats by position and that CellDoubleClick reads by the name
        ' BranchId.
        mFindQuery = "select brancode as BranchId,brandesc as BranchName,TargValue from ADBranches "
        ' Cancelled branches are left out of the search only; the previous/next buttons still
        ' reach them.
        mFindQuery += "where (iscancel is null or iscancel<=0) "

        mFindCond = Trim(FindStr.Text)
        If Len(Trim(mFindCond)) = 0 Then
        Else
            ' The search doubles apostrophes instead of stripping them and doubles backslashes, so
            ' typing Al's searches for like '%Al''s%'.
            mFindQuery += "and brandesc like '%" & Replace(Replace(Trim(mFindCond), "\", "\\"), "'", "''") & "%' "
        End If
        mFindQuery += "order by brancode "

        dtFindHelpData = GetData(dsnCompType, dsnCompStr, mFindQuery)

        ' Binding the DefaultView replaces the grid's rows with each new search result.
        GridFind.DataSource = dtFindHelpData.DefaultView

        SetupGridFindView()
    End Sub
    '-------------------------------------------------------------------
    Private Sub SetupGridFindView()
        ' Styling is applied again after every rebind; columns 0 to 2 match the three selected
        ' columns.
        With GridFind.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(GridFind.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With GridFind
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False

            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
            .Columns(0).Width = 70
            .Columns(0).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(1).Width = 250
            .Columns(1).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(2).Width = 70
            .Columns(2).DefaultCellStyle.BackColor = Color.Lavender

        End With
    End Sub
    '-------------------------------------------------------------------
    Private Sub Findstr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindStr.TextChanged
        ' Each keystroke in the search box runs a new database query.
        FindNow()
    End Sub
    '-------------------------------------------------------------------
    Private Sub GridFind_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellDoubleClick
        With GridFind
            If .Rows.Count > 0 And e.RowIndex >= 0 Then   ' Row -1 is the header
                If IsDBNull(.Rows(e.RowIndex).Cells("BranchId").Value) Then
                Else
                    ' The BranchId cell is read by name, so it depends on the alias in FindNow's
                    ' query.
                    brancode.Text = .Rows(e.RowIndex).Cells("BranchId").Value
                End If
            End If
        End With

        ' A zero code leaves the form unchanged; otherwise the chosen branch loads in browse mode,
        ' and because AddMode is reset, any unsaved field contents are replaced.
        If Val(brancode.Text) <> 0 Then
            CurRec = Microsoft.VisualBasic.VariantType.Null
            AddMode = VariantType.Empty
            RefrForm()
            ActiForm()
        End If
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim dtTmp As DataTable

        ' MAX always returns one row and is null when nothing is lower, so the code is kept: with
        ' codes 2, 4 and 7, code 5 goes to 4 and code 2 stays 2. Cancelled branches are included.
        mQuery = "select max(brancode) as brancode From ADBranches Where brancode<" & Val(brancode.Text) & " "

        dtTmp = GetData(dsnCompType, dsnCompStr, mQuery)

        If dtTmp.Rows.Count <= 0 Then
        Else
            brancode.Text = IIf(IsDBNull(dtTmp.Rows(0)("brancode")), brancode.Text, dtTmp.Rows(0)("brancode"))
        End If

        ' From a blank form (code 0) Previous finds nothing, the code stays 0 and nothing loads.
        If Val(brancode.Text) <> 0 Then
            CurRec = Microsoft.VisualBasic.VariantType.Null
            AddMode = VariantType.Empty
            RefrForm()
            ActiForm()
        End If
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim dtTmp As DataTable

        ' From a blank form (code 0) this picks the smallest code; at the highest code MIN is null
        ' and the current code is kept.
        mQuery = "select min(brancode) as brancode From ADBranches Where brancode>" & Val(brancode.Text) & " "

        dtTmp = GetData(dsnCompType, dsnCompStr, mQuery)

        If dtTmp.Rows.Count <= 0 Then
        Else
            brancode.Text = IIf(IsDBNull(dtTmp.Rows(0)("brancode")), brancode.Text, dtTmp.Rows(0)("brancode"))
        End If

        If Val(brancode.Text) <> 0 Then
            CurRec = Microsoft.VisualBasic.VariantType.Null
            AddMode = VariantType.Empty
            RefrForm()
            ActiForm()
        End If
    End Sub
    '-------------------------------------------------------------------
    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        ' Closes the form without saving, so pending edits are dropped.
        Me.Close()
    End Sub
    '-------------------------------------------------------------------
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    '-------------------------------------------------------------------
    Private Sub GridFind_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellContentClick

    End Sub
End Class
