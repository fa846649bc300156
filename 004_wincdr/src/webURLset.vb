' Shows and edits one web-link settings row. The row is read into table b of a setURL dataset
' through the OLE DB adapter that maindata supplies, and its IP, web folder and URL are shown. OK
' rebuilds the URL from the two text boxes and writes the row back through the same adapter.
' Clicking the link label opens the URL with the shell.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class webURLset
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region
    Dim ds As New setURL()
    Dim maindata As New maindata()
    Dim OleDbweblink As New OleDbDataAdapter

    Private Sub webURLset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OleDbweblink = maindata.OleDbseturl
        ' Only row 0 is used from here on, so the table must hold at least one row or the next
        ' lines throw.
        OleDbweblink.Fill(ds.b)
        Me.TextYourIP.Text = ds.b(0).IP
        Me.Textwebfile.Text = ds.b(0).webfile
        Me.Lbweblink.Text = ds.b(0).URL
    End Sub

    Private Sub Lbweblink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbweblink.Click
        System.Diagnostics.Process.Start(Me.Lbweblink.Text)
    End Sub

    Private Sub BTOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTOK.Click
        ds.b(0).IP = TextYourIP.Text
        ds.b(0).webfile = Textwebfile.Text
        Lbweblink.Text = "http://" & TextYourIP.Text & "/" & Textwebfile.Text & "/mainform.aspx"
        ds.b(0).URL = Lbweblink.Text
        OleDbweblink.Update(ds.b)
    End Sub
End Class
