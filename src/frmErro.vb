Public Class frmErro

    Dim Erros As New List(Of String)

    Sub New(ByVal pErro As List(Of String))

        InitializeComponent()

        If Not IsNothing(pErro) Then Erros = pErro

    End Sub

    Private Sub frmErro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CriaGrid(Grid)

        'ADICIONA A COLUNAS DO GRID
        Grid.Columns.Add("Erro", "Erro")

        'CONFIGURA A LARGURA DO GRID
        Grid.Columns(0).Width = 600

        If Erros.Count > 0 Then
            IncluirGrid(Erros)
        Else
            Me.Close()
        End If

    End Sub

    Sub IncluirGrid(ByVal Dados As List(Of String))

        'LIMPA O GRIDS
        Grid.Rows.Clear()

        For Y = 0 To Dados.Count - 1
            Grid.Rows.Add(Dados(Y))
        Next

        btFechar.Focus()

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Sub CriaGrid(ByRef Grid As DataGridView)

        With Grid

            .RowHeadersVisible = False 'ESCONDE A SELESAO DA PRIMEIRA COLUNA
            .RowHeadersWidth = 25 'DEFINE COMO 25 A LARGURA DA PRIMEIRA COLUNA

            .AllowUserToResizeColumns = False 'NAO PERMITI QUE O USUARIO DEFINA A LARGURA DE UMA COLUNA
            .AllowUserToResizeRows = False 'NAO PERMITI QUE OS USUARIOS REIDIMENCIONE AS LINHAS

            .MultiSelect = False 'NAO PERMITE QUE O USUARIO ESELICIONE MANIS DE UMA LINHA

            .EnableHeadersVisualStyles = False

            .BorderStyle = BorderStyle.None
            .BackgroundColor = Color.White
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .AllowUserToAddRows = False

            .AllowUserToDeleteRows = False

            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            .DefaultCellStyle.WrapMode = DataGridViewTriState.True

            .ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 9.75)
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(0, 177, 89)
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White

            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = 28
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .RowsDefaultCellStyle.Font = New Font("Segoe UI", 9.75)
            .RowsDefaultCellStyle.ForeColor = Color.Black
            .RowsDefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(222, 254, 227)
            .RowsDefaultCellStyle.SelectionForeColor = Color.Black
            .CellBorderStyle = DataGridViewCellBorderStyle.None

        End With

    End Sub

End Class
