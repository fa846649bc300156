''' <summary>
''' Checks an entered user ID and password against the [user] table of an Access database, read
''' through an OleDb data adapter into a typed dataset. Page_Init builds the connection, adapter,
''' commands and dataset on every request. The check then replaces the designer's select text with a
''' one-parameter lookup before filling. On a match, the ID goes into session state and the browser
''' goes to buybus.aspx; otherwise the status label shows an error.
''' </summary>
Public Class login
    Inherits System.Web.UI.Page
    Protected WithEvents imgreset As System.Web.UI.WebControls.ImageButton
    Protected WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Protected WithEvents txtuser As System.Web.UI.WebControls.TextBox
    Protected WithEvents 状态标签 As System.Web.UI.WebControls.Label
    Protected WithEvents DSuser1 As WebCDR.DSuser
    Protected WithEvents txtPWS As System.Web.UI.WebControls.TextBox
    Protected WithEvents OleDbUSER As System.Data.OleDb.OleDbDataAdapter
    Protected WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Protected WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Protected WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Protected WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Protected WithEvents imgOK As System.Web.UI.WebControls.ImageButton

#Region " Web 窗体设计器生成的代码 "

    '该调用是 Web 窗体设计器所必需的。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbUSER = New System.Data.OleDb.OleDbDataAdapter
        Me.DSuser1 = New WebCDR.DSuser
        CType(Me.DSuser1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT name, psw, sex, userID, [where], 备注, 创建日期, 权限, 有效期至 FROM [user" & _
        "]"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=C:\dbcdr1" & _
        ".04.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System database="""";" & _
        "Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";Jet OLEDB:Engine Type=5" & _
        ";Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:" & _
        "Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLEDB:Create " & _
        "System Database=False;Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Local" & _
        "e on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=F" & _
        "alse"
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO [user] (name, psw, sex, userID, [where], 备注, 创建日期, 权限, 有效期至) V" & _
        "ALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("name", System.Data.OleDb.OleDbType.VarWChar, 50, "name"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("psw", System.Data.OleDb.OleDbType.VarWChar, 50, "psw"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("sex", System.Data.OleDb.OleDbType.Boolean, 2, "sex"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("userID", System.Data.OleDb.OleDbType.VarWChar, 50, "userID"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("where", System.Data.OleDb.OleDbType.VarWChar, 50, "where"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("备注", System.Data.OleDb.OleDbType.VarWChar, 50, "备注"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("创建日期", System.Data.OleDb.OleDbType.VarWChar, 50, "创建日期"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("权限", System.Data.OleDb.OleDbType.VarWChar, 50, "权限"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("有效期至", System.Data.OleDb.OleDbType.DBDate, 0, "有效期至"))
        '
        'OleDbUpdateCommand1
        '
        Me.OleDbUpdateCommand1.CommandText = "UPDATE [user] SET name = ?, psw = ?, sex = ?, userID = ?, [where] = ?, 备注 = ?, 创" & _
        "建日期 = ?, 权限 = ?, 有效期至 = ? WHERE (userID = ?) AND (name = ? OR ? IS NULL AND " & _
        "name IS NULL) AND (psw = ? OR ? IS NULL AND psw IS NULL) AND (sex = ?) AND ([wher" & _
        "e] = ? OR ? IS NULL AND [where] IS NULL) AND (创建日期 = ? OR ? IS NULL AND 创建日期 I" & _
        "S NULL) AND (备注 = ? OR ? IS NULL AND 备注 IS NULL) AND (有效期至 = ? OR ? IS NULL A" & _
        "ND 有效期至 IS NULL) AND (权限 = ? OR ? IS NULL AND 权限 IS NULL)"
        Me.OleDbUpdateCommand1.Connection = Me.OleDbConnection1
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("name", System.Data.OleDb.OleDbType.VarWChar, 50, "name"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("psw", System.Data.OleDb.OleDbType.VarWChar, 50, "psw"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("sex", System.Data.OleDb.OleDbType.Boolean, 2, "sex"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("userID", System.Data.OleDb.OleDbType.VarWChar, 50, "userID"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("where", System.Data.OleDb.OleDbType.VarWChar, 50, "where"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("备注", System.Data.OleDb.OleDbType.VarWChar, 50, "备注"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("创建日期", System.Data.OleDb.OleDbType.VarWChar, 50, "创建日期"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("权限", System.Data.OleDb.OleDbType.VarWChar, 50, "权限"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("有效期至", System.Data.OleDb.OleDbType.DBDate, 0, "有效期至"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_userID", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "userID", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_name", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "name", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_name1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "name", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_psw", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "psw", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_psw1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "psw", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_sex", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "sex", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_where", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "where", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_where1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "where", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_创建日期", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "创建日期", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_创建日期1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "创建日期", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_备注", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "备注", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_备注1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "备注", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_有效期至", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "有效期至", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_有效期至1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "有效期至", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_权限", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "权限", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_权限1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "权限", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbDeleteCommand1
        '
        Me.OleDbDeleteCommand1.CommandText = "DELETE FROM [user] WHERE (userID = ?) AND (name = ? OR ? IS NULL AND name IS NULL)" & _
        " AND (psw = ? OR ? IS NULL AND psw IS NULL) AND (sex = ?) AND ([where] = ? OR ? IS" & _
        " NULL AND [where] IS NULL) AND (创建日期 = ? OR ? IS NULL AND 创建日期 IS NULL) AND (备注 = " & _
        "? OR ? IS NULL AND 备注 IS NULL) AND (有效期至 = ? OR ? IS NULL AND 有效期至 IS NULL) AND" & _
        " (权限 = ? OR ? IS NULL AND 权限 IS NULL)"
        Me.OleDbDeleteCommand1.Connection = Me.OleDbConnection1
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_userID", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "userID", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_name", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "name", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_name1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "name", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_psw", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "psw", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_psw1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "psw", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_sex", System.Data.OleDb.OleDbType.Boolean, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "sex", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_where", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "where", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_where1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "where", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_创建日期", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "创建日期", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_创建日期1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "创建日期", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_备注", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "备注", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_备注1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "备注", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_有效期至", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "有效期至", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_有效期至1", System.Data.OleDb.OleDbType.DBDate, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "有效期至", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_权限", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "权限", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_权限1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "权限", System.Data.DataRowVersion.Original, Nothing))
        '
        'OleDbUSER
        '
        Me.OleDbUSER.DeleteCommand = Me.OleDbDeleteCommand1
        Me.OleDbUSER.InsertCommand = Me.OleDbInsertCommand1
        Me.OleDbUSER.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbUSER.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "user", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("userID", "userID"), New System.Data.Common.DataColumnMapping("psw", "psw"), New System.Data.Common.DataColumnMapping("name", "name"), New System.Data.Common.DataColumnMapping("sex", "sex"), New System.Data.Common.DataColumnMapping("where", "where"), New System.Data.Common.DataColumnMapping("权限", "权限"), New System.Data.Common.DataColumnMapping("备注", "备注"), New System.Data.Common.DataColumnMapping("创建日期", "创建日期"), New System.Data.Common.DataColumnMapping("有效期至", "有效期至")})})
        Me.OleDbUSER.UpdateCommand = Me.OleDbUpdateCommand1
        '
        'DSuser1
        '
        Me.DSuser1.DataSetName = "DSuser"
        Me.DSuser1.Locale = New System.Globalization.CultureInfo("zh-CN")
        Me.DSuser1.Namespace = "http://www.tempuri.org/DSuser.xsd"
        CType(Me.DSuser1, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Web 窗体设计器需要该方法调用
        '不要使用代码编辑器修改它。
        InitializeComponent()

    End Sub

#End Region


    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '在此处放置用户代码以初始化页面
    End Sub


    Public Function 用户验证(ByVal userID As String, ByVal psw As String) As Boolean
        '验证用户是否存在
        Dim userids As String
        Dim queryString As String
        userids = "(userID = ?)"
        queryString = "SELECT * FROM [user] WHERE " & userids
        ' Overwrites the designer's full-table select on each call, and the ? placeholder is bound
        ' by position, so the single parameter added below must be the only one.
        OleDbUSER.SelectCommand.CommandText = queryString
        OleDbUSER.SelectCommand.Parameters.Clear()
        OleDbUSER.SelectCommand.Parameters.Add("userID", System.Data.OleDb.OleDbType.VarWChar, 50).Value = userID
        ' DSuser1 is created fresh in InitializeComponent per request, so an empty table after
        ' filling means no row has this userID.
        OleDbUSER.Fill(DSuser1.user)
        If DSuser1.user.Count = 0 Then
            用户验证 = False
            Exit Function
        End If
        Dim pwd As String
        ' Only the first matching row is compared, so with duplicate userIDs any later rows are
        ' ignored.
        pwd = DSuser1.user(0).psw
        If pwd = psw Then
            用户验证 = True
        Else
            用户验证 = False
        End If

    End Function

    Private Sub imgOK_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgOK.Click
        '验证用户是否存在
        If 用户验证(txtuser.Text, txtPWS.Text) Then
            Session.Add("user", txtuser.Text)
            ' Passing False lets the rest of the page lifecycle finish instead of ending the
            ' response at once.
            Response.Redirect("buybus.aspx", False)

            '客户界面
        Else
            状态标签.Text = "用户名不存在或密码错"
        End If
    End Sub

    Private Sub imgreset_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgreset.Click
        txtuser.Text = ""
        txtPWS.Text = ""
        状态标签.Text = ""
    End Sub


End Class
