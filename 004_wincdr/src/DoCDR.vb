''' <summary>
''' The burning window: the operator enters an order number, sees that order's buybus rows and burns
''' them, as audio tracks when the order's disc type is "CD光盘", as data files otherwise.
''' </summary>
Public Class DoCDR
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' InitializeComponent binds DataGrid1 to DBbuybus1's buybus table, so the grid shows whatever
    ''' BTload_Click fills into it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXTorderID As System.Windows.Forms.TextBox
    Friend WithEvents BTload As System.Windows.Forms.Button
    Friend WithEvents BTburn As System.Windows.Forms.Button
    Friend WithEvents LBstate As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DBbuybus1 As wincdr.DBbuybus
    Friend WithEvents CDWriterXP1 As AxCDWriterXPLib.AxCDWriterXP

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TXTorderID = New System.Windows.Forms.TextBox
        Me.BTload = New System.Windows.Forms.Button
        Me.BTburn = New System.Windows.Forms.Button
        Me.LBstate = New System.Windows.Forms.Label
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DBbuybus1 = New wincdr.DBbuybus
        Me.CDWriterXP1 = New AxCDWriterXPLib.AxCDWriterXP
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CDWriterXP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Label1
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "订单号："
        'TXTorderID
        Me.TXTorderID.Location = New System.Drawing.Point(72, 12)
        Me.TXTorderID.Name = "TXTorderID"
        Me.TXTorderID.Size = New System.Drawing.Size(120, 21)
        Me.TXTorderID.TabIndex = 1
        Me.TXTorderID.Text = ""
        'BTload
        Me.BTload.Location = New System.Drawing.Point(208, 11)
        Me.BTload.Name = "BTload"
        Me.BTload.Size = New System.Drawing.Size(56, 23)
        Me.BTload.TabIndex = 2
        Me.BTload.Text = "查看"
        'BTburn
        Me.BTburn.Location = New System.Drawing.Point(280, 11)
        Me.BTburn.Name = "BTburn"
        Me.BTburn.Size = New System.Drawing.Size(56, 23)
        Me.BTburn.TabIndex = 3
        Me.BTburn.Text = "刻录"
        'LBstate
        Me.LBstate.Location = New System.Drawing.Point(352, 16)
        Me.LBstate.Name = "LBstate"
        Me.LBstate.Size = New System.Drawing.Size(200, 16)
        Me.LBstate.TabIndex = 4
        Me.LBstate.Text = ""
        'DataGrid1
        Me.DataGrid1.DataMember = "buybus"
        Me.DataGrid1.DataSource = Me.DBbuybus1
        Me.DataGrid1.Location = New System.Drawing.Point(16, 48)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(600, 296)
        Me.DataGrid1.TabIndex = 5
        'CDWriterXP1
        Me.CDWriterXP1.Enabled = True
        Me.CDWriterXP1.Location = New System.Drawing.Point(584, 8)
        Me.CDWriterXP1.Name = "CDWriterXP1"
        Me.CDWriterXP1.Size = New System.Drawing.Size(32, 32)
        Me.CDWriterXP1.TabIndex = 6
        'DoCDR
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(632, 357)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CDWriterXP1, Me.DataGrid1, Me.LBstate, Me.BTburn, Me.BTload, Me.TXTorderID, Me.Label1})
        Me.Name = "DoCDR"
        Me.Text = "刻录订单"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDWriterXP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub BTload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTload.Click
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        ' Each click creates a new maindata only for its connection. The ? is positional, so the
        ' parameter name is never matched.
        adapter.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT * FROM buybus WHERE (orderID = ?)", New maindata().OleDbConnection1)
        adapter.SelectCommand.Parameters.AddWithValue("orderID", TXTorderID.Text)
        ' buybus has no primary key, so without Clear a second Fill would append the rows again
        ' instead of replacing them.
        DBbuybus1.buybus.Clear()
        adapter.Fill(DBbuybus1.buybus)
        LBstate.Text = "文件数：" & DBbuybus1.buybus.Rows.Count
    End Sub

    ' Every file must be taken, and the disc written, for the burn to succeed.
    Private Sub BTburn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTburn.Click
        ' The flag starts False for an empty order, so loading no rows can never report success.
        Dim 成功 As Boolean = DBbuybus1.buybus.Rows.Count > 0
        CDWriterXP1.ClearAudioTracks()
        CDWriterXP1.ClearISOImage()
        For Each 行 As DataRow In DBbuybus1.buybus.Rows
            ' Each row is checked on its own. Audio tracks are numbered count + 1 so they append
            ' in row order. Data files go to the image root under their own file name. "And" does
            ' not short-circuit, so every row is still inserted after one of them fails.
            If 行("CDorData") = "CD光盘" Then
                成功 = CDWriterXP1.InsertAudioTrack(行("filedir"), CDWriterXP1.GetAudioTrackCount() + 1) And 成功
            Else
                成功 = CDWriterXP1.InsertISOItem("\" & System.IO.Path.GetFileName(行("filedir")), 行("filedir")) And 成功
            End If
        Next
        ' AndAlso keeps WriteDisc from being called once any insert has failed or the order is
        ' empty.
        If 成功 AndAlso CDWriterXP1.WriteDisc() Then
            LBstate.Text = "刻录成功"
        Else
            LBstate.Text = "刻录失败"
        End If
    End Sub
End Class
