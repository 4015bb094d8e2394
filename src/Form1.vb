' Loads a user-chosen image that must be 198 by 224 pixels and cuts each colour channel to its top
' three bits. A preview of the reduced colours is shown, and each pixel is packed into a 16-bit
' word and saved, high byte first, as a .bin file beside the source image.
Imports System
Imports System.IO
Imports System.IO.File
Imports System.Windows.Forms

Public Class Form1
    Dim sec_thread As New Threading.Thread(AddressOf Conv_thread)
    Dim buffbitmap As Bitmap
    Dim color As Color
    Dim r, g, b, n_cor As UInt16

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OpenFileDialog1.Filter = "(Image Files)|*.jpg;*.png;*.bmp;*.gif;*.ico|Jpg, | *.jpg|Png, | *.png|Bmp, | *.bmp|Gif, | *.gif|Ico | *.ico"
        sec_thread.IsBackground = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            buffbitmap = New Bitmap(OpenFileDialog1.FileName)
            Dim AVRbitmap As New Bitmap(buffbitmap.Width, buffbitmap.Height)
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            PictureBox1.Image = buffbitmap
            ' Either dimension being wrong rejects the image, though the loaded bitmap stays
            ' shown.
            If buffbitmap.Height <> 224 Or buffbitmap.Width <> 198 Then
                MsgBox("A imagem deve ter 198 pixels de largura e 224 pixels de Altura")
                AVRbitmap.Dispose()
                Exit Sub
            End If
            ' The bar advances once per row, so 224 steps reach the maximum of 223.
            ProgressBar1.Maximum = buffbitmap.Height - 1
            ProgressBar1.Step = 1
            ProgressBar1.Value = 0
            Dim lista As New Generic.List(Of UInt16)
            For y As Integer = 0 To buffbitmap.Height - 1
                For x As Integer = 0 To buffbitmap.Width - 1
                    color = buffbitmap.GetPixel(x, y)
                    r = color.R
                    g = color.G
                    b = color.B
                    ' Keeps the top three bits and sets the lower five, e.g. red 200: 200>>5=6,
                    ' 6<<5=192, +31=223.
                    Dim color_n As Color = Color.FromArgb(color.A, (r >> 5 << 5) + 31, (g >> 5 << 5) + 31, (b >> 5 << 5) + 31)
                    AVRbitmap.SetPixel(x, y, color_n)
                    ' Blue goes to bits 9–11, green to 5–7 and red to 1–3, e.g. r=200, g=0, b=255
                    ' gives 7<<9 + 6<<1 = 3596.
                    n_cor = (b >> 5 << 9) Or (g >> 5 << 5) Or (r >> 5 << 1)
                    lista.Add(n_cor)
                Next

                ProgressBar1.PerformStep()
            Next
            ' The upper bound makes the array two bytes longer than the pixel data, so two zero
            ' bytes end the file.
            Dim img_bytes(lista.Count * 2 + 1) As Byte
            For ix As Integer = 0 To lista.Count - 1
                img_bytes(ix * 2) = lista(ix) >> 8
                ' Shifting the UInt16 left 8 drops its high byte, leaving the low byte after the
                ' right shift.
                img_bytes(ix * 2 + 1) = lista(ix) << 8 >> 8
            Next

            Try
                Dim my_path As String

                my_path = Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName) & ".bin"
                ' Passing False overwrites any existing file of that name.
                My.Computer.FileSystem.WriteAllBytes(my_path, img_bytes, False)
                If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
                PictureBox2.Image = AVRbitmap
                MsgBox("conversão terminada..." & vbNewLine & "Arquivo " & Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName) & ".bin gerado com sucesso")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Conv_thread()

    End Sub
End Class
