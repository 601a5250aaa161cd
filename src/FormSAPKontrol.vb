''' <summary>
''' A form that docks itself to the bottom-right corner of the screen it opens on and lists the
''' recipe detail rows for the stock code held in FormGuncelle.stokKod. That field must be set
''' before the form loads, because Load reads it once. SapdanBilgiAl checks the database connection
''' and fills the code and name boxes. It then binds the query result to the grid and styles the
''' seven columns by position. ButtonKapat closes the form.
''' </summary>
Public Class FormSAPKontrol
    Private Sub FormSAPKontrol_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' WorkingArea leaves out the taskbar. On a screen whose working area ends at right 1920
        ' and bottom 1040, a 400×300 form lands at (1520, 740).
        Dim current As Screen = Screen.FromPoint(Me.Location)
        Dim x As Integer = current.WorkingArea.Right - Me.Width
        Dim y As Integer = current.WorkingArea.Bottom - Me.Height
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(x, y)
        SapdanBilgiAl(FormGuncelle.stokKod)
    End Sub

    Private Sub SapdanBilgiAl(stokKod As String)
        'Postgres bağlantı
        If (vtAc()) = False Then
            MsgBox("VT bağlantısı yok!", MsgBoxStyle.Critical, "HATA!")
            Exit Sub
        Else
            Console.WriteLine("Bağlantı var.")
        End If
        TextBoxStokKod.Text = stokKod
        TextBoxStokAd.Text = stokAdVer(FormGuncelle.stokKod)
        ' Single quotes in the code are doubled, so AB'1 becomes 'AB''1'. The LEFT JOIN keeps
        ' recipe rows with no matching stok_kart row; their name and type come back empty. Rows
        ' follow sn order.
        Dim dt As DataTable = GetData("SELECT recete_detay.sn,
                    recete_detay.stok_kod,
                    stok_kart.stok_ad,
                    stok_kart.stok_tip,
                    recete_detay.recete_miktar,
                    recete_detay.recete_birim,
                    recete_detay.aciklama 
                    FROM recete_detay
                    LEFT JOIN stok_kart ON stok_kart.stok_kod = recete_detay.stok_kod
                    WHERE recete_detay.recete_kod = '" & Replace(stokKod, "'", "''") & "'
                    ORDER BY recete_detay.sn;")


        With DataGridView1
            'Datagridview bind - Connect dataset
            .DataSource = dt

            .AllowUserToAddRows = False
            .AutoGenerateColumns = True
            ' Column indexes follow the SELECT list order, so adding, removing or reordering
            ' selected fields shifts every header, width and alignment below.
            .Columns(0).HeaderText = "S/N"
            .Columns(1).HeaderText = "Stok Kod"
            .Columns(2).HeaderText = "Stok Ad"
            .Columns(3).HeaderText = "Stok Tip"
            .Columns(4).HeaderText = "Miktar"
            .Columns(5).HeaderText = "Birim"
            .Columns(6).HeaderText = "Açıklama"

            ' With Fill on all seven columns, they share the grid width instead of sizing to
            ' content.
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Quantity is right-aligned so numbers line up by their last digit.
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

    End Sub

    Private Sub ButtonKapat_Click(sender As Object, e As EventArgs) Handles ButtonKapat.Click
        Me.Close()
    End Sub
End Class
