''' <summary>
''' Fills an eight-row grid with labels, then sends two byte requests through MainForm.Write_Read on
''' MainForm.comPortDens. It shows four-byte floats from each reply in the second column. The first
''' reply fills rows 0–4 and the second fills rows 5–7, and a reply that is too short leaves its
''' rows blank.
''' </summary>
Public Class Koeff


    Private Sub Koeff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Add(8)
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridView1.AutoResizeColumns()
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DataGridView1.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)
        DataGridView1.Rows(0).Cells(0).Value = "K0"
        DataGridView1.Rows(1).Cells(0).Value = "K1"
        DataGridView1.Rows(2).Cells(0).Value = "K2"
        DataGridView1.Rows(3).Cells(0).Value = "K18"
        DataGridView1.Rows(4).Cells(0).Value = "K19"
        DataGridView1.Rows(5).Cells(0).Value = "V0"
        DataGridView1.Rows(6).Cells(0).Value = "V1"
        DataGridView1.Rows(7).Cells(0).Value = "V2"
        ' чтение коэффициентов
        Dim Message() As Byte = {1, 3, 0, 127, 0, 10}
        Dim Message1() As Byte = {1, 3, 1, 167, 0, 6}
        ' Both requests take their leading byte from MainForm.Plotnost(0), so the literal 1 is
        ' always overwritten.
        Message(0) = MainForm.Plotnost(0)
        Message1(0) = MainForm.Plotnost(0)
        ' отображение в таблицу
        Dim data() As Byte = {0, 0, 0, 0}
        Dim data2 As Byte() = MainForm.Write_Read(Message, MainForm.comPortDens)
        ' Five floats start at offset 3 and the last ends at index 22, so at least 23 bytes are
        ' needed.
        If data2.Length > 22 Then
            For I = 0 To 4
                ' Bytes are copied in received order, and ToSingle reads them in the machine's
                ' byte order; for example, I = 2 takes data2(11) to data2(14).
                data(0) = data2(3 + 4 * I)
                data(1) = data2(4 + 4 * I)
                data(2) = data2(5 + 4 * I)
                data(3) = data2(6 + 4 * I)
                DataGridView1.Rows(I).Cells(1).Value = BitConverter.ToSingle(data, 0)
            Next
        End If
        data2 = MainForm.Write_Read(Message1, MainForm.comPortDens)
        ' Three floats from offset 3 end at index 14, so the reply needs at least 15 bytes.
        If data2.Length > 14 Then
            For I = 0 To 2
                data(0) = data2(3 + 4 * I)
                data(1) = data2(4 + 4 * I)
                data(2) = data2(5 + 4 * I)
                data(3) = data2(6 + 4 * I)
                DataGridView1.Rows(I + 5).Cells(1).Value = BitConverter.ToSingle(data, 0)
            Next
        End If
    End Sub

    ' закрыть окно
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
