''' <summary>
''' Main menu form that opens each feature as a modal dialog. On load it calls
''' clsSqlmdl.GetKokyakuMaxCode, and only the Boolean result matters. When that call fails, the
''' error text is shown in red and the graph, maintenance, wariate and CSV-output buttons are
''' disabled. Every other button creates its form, centres it on this one, shows it modally and
''' disposes it after it closes. The window title also gets the assembly version appended.
''' </summary>
Public Class frmMain

    Public Sub New()
        InitializeComponent()

        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sqlmdl As clsSqlmdl
        Dim maxCode As String

        sqlmdl = New clsSqlmdl
        maxCode = ""
        ' Runs after the constructor's CenterScreen placement, so the form ends up 24 pixels above
        ' true centre.
        Me.Top = Me.Top - 24

        lblMsg.Visible = False
        ' maxCode is passed in but never read afterwards.
        If sqlmdl.GetKokyakuMaxCode(maxCode) = False Then
            lblMsg.Visible = True
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = sqlmdl.ErrMsg

            btnGraph.Enabled = False
            btnMaintenance.Enabled = False
            btnWariate.Enabled = False
            btnOutCSV.Enabled = False
            ' btnInpCSV and btnEnd are not touched, so they also stay usable after a failure.
            btnDataHosyu.Enabled = True
        End If

        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        Me.Text = Me.Text & " : (" & asm.GetName().Version.ToString() & ")"

    End Sub

    Private Sub btnInpCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInpCSV.Click
        Dim frmInpCsv As New frmInputCSV

        frmInpCsv.StartPosition = FormStartPosition.CenterParent
        ' ShowDialog blocks until the dialog closes, and a closed modal form is not disposed
        ' automatically, so the explicit Dispose follows.
        frmInpCsv.ShowDialog()
        frmInpCsv.Dispose()
        frmInpCsv = Nothing

    End Sub

    Private Sub btnOutCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutCSV.Click
        Dim frmOutCSV As New frmOutPutCsv

        frmOutCSV.StartPosition = FormStartPosition.CenterParent
        frmOutCSV.ShowDialog()
        frmOutCSV.Dispose()
        frmOutCSV = Nothing
    End Sub

    Private Sub btnMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaintenance.Click
        Dim frmMaintenance As New frmMaintenance

        frmMaintenance.StartPosition = FormStartPosition.CenterParent
        frmMaintenance.ShowDialog()
        frmMaintenance.Dispose()
        frmMaintenance = Nothing
    End Sub

    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        Dim frmGraph As New frmGraph

        frmGraph.StartPosition = FormStartPosition.CenterParent
        frmGraph.ShowDialog()
        frmGraph.Dispose()
        frmGraph = Nothing
    End Sub

    Private Sub btnWariate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWariate.Click
        Dim frmWariate1 As New frmWariate

        frmWariate1.StartPosition = FormStartPosition.CenterParent
        frmWariate1.ShowDialog()
        frmWariate1.Dispose()
        frmWariate1 = Nothing
    End Sub

    Private Sub btnDataHosyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataHosyu.Click
        Dim frmDataHosyu As New frmDataHosyu

        frmDataHosyu.StartPosition = FormStartPosition.CenterParent
        frmDataHosyu.ShowDialog()
        frmDataHosyu.Dispose()
        frmDataHosyu = Nothing
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Me.Close()
        ' The End statement below ends the whole process at once, so nothing runs after this
        ' handler.
        Me.Dispose()
        End

    End Sub
End Class
