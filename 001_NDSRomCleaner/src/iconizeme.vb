' Reads a 32×32 icon out of the file named in archivo and turns it into a Bitmap. The calls must
' run in order: limits fetches a 4-byte pointer, paleta_colores and devuelve_tiles use it to load
' a 16-colour palette and the pixel bytes, and devuelveme decodes both into the picture. Each
' loader reopens the file, and results pass between them only through the class fields.
Imports System.IO

Class iconizeme
    Dim bytepaleta(31) As Byte
    Dim bytetiles(511) As Byte
    Public limites_arr(3) As Byte
    Public archivo As String
    Public base_icono As Integer
    Dim transparente As New Color
    Sub limits()
        Dim graficos As FileStream
        Dim entrada As BinaryReader
        graficos = New FileStream(archivo, FileMode.Open, FileAccess.Read)
        entrada = New BinaryReader(graficos)
        ' The four bytes at offset 104 are later read as a little-endian 32-bit position,
        ' base_icono.
        entrada.BaseStream.Position = 104
        limites_arr = entrada.ReadBytes(4)
        graficos.Close()
    End Sub
    Function devuelveme() As Bitmap
        Dim x As Integer
        Dim y As Integer
        Dim paletica(0 To 15) As Color
        Dim bmp As New Bitmap(32, 32)
        x = 0
        Dim offset As Integer = 0
        Dim tmp As String
        Dim bin_red As Decimal
        Dim bin_green As Decimal
        Dim bin_blue As Decimal
        Dim real_blue As Integer
        Dim real_green As Integer
        Dim real_red As Integer
        Do
            ' Each palette entry is two bytes, so offset steps by 2 per pass, 0 to 30 for 16
            ' colours; bits 0–4 are red, 5–9 green, 10–14 blue.
            tmp = Convert.ToString(BitConverter.ToUInt16(bytepaleta, offset), 2).PadLeft(16, "0")
            offset += 1
            bin_red = Convert.ToUInt32(tmp.Substring(11, 5), 2)
            bin_green = Convert.ToUInt32(tmp.Substring(6, 5), 2)
            bin_blue = Convert.ToUInt32(tmp.Substring(1, 5), 2)
            ' A 5-bit channel of 16 gives 16/31*255 ≈ 131.6, rounded to 132; 31 gives 255.
            real_red = Convert.ToInt16((bin_red / 31) * 255)
            real_green = Convert.ToInt16((bin_green / 31) * 255)
            real_blue = Convert.ToInt16((bin_blue / 31) * 255)
            paletica(x) = Color.FromArgb(255, real_red, real_green, real_blue)
            x += 1
            offset += 1
        Loop While offset <= 31
        x = 0
        y = 0
        Dim fila As Integer
        Dim columna As Integer
        Do
            ' Tile y fills rows from (y \ 4)*8 and columns from (y Mod 4)*8, four 8×8 tiles per
            ' row, so tile 5 covers rows and columns 8–15.
            For fila = ((y \ 4) * 8) To ((y \ 4) * 8) + 8 - 1
                For columna = ((y Mod 4) * 8) To ((y Mod 4) * 8) + 8 - 1
                    Dim master As Integer
                    Dim binari As String
                    Dim binari1 As String
                    master = 0
                    ' Each byte holds two palette indices: even columns use its low nibble, odd
                    ' columns its high nibble and then advance x, so a tile takes 32 bytes.
                    If columna Mod 2 = 1 Then
                        If bytetiles(x) > &H1 AndAlso x < 512 Then
                            binari = Convert.ToString(BitConverter.ToUInt16(bytetiles, x), 2).PadLeft(16, "0").Substring(8, 4)
                            master = bits_a_entero(binari)
                        End If
                        x += 1
                    Else
                        If x < 512 Then
                            binari1 = Convert.ToString(BitConverter.ToUInt16(bytetiles, x), 2).PadLeft(16, "0").Substring(12, 4)
                            master = bits_a_entero(binari1)
                        End If
                    End If
                    bmp.SetPixel(columna, fila, paletica(master))
                    If columna = 4 And fila = 0 Then transparente = paletica(master)
                Next
            Next
            y += 1
        Loop While y <= 15
        Return bmp
    End Function
    Sub paleta_colores()
        Dim graficos As FileStream
        Dim entrada As BinaryReader
        graficos = New FileStream(archivo, FileMode.Open, FileAccess.Read)
        ' The file is closed even when the offset is out of range, so it is not left locked.
        Try
            entrada = New BinaryReader(graficos)
            base_icono = BitConverter.ToInt32(limites_arr, 0)

            entrada.BaseStream.Position = base_icono + &H220
            bytepaleta = entrada.ReadBytes(32)
        Finally
            graficos.Close()
        End Try
    End Sub
    Sub devuelve_tiles()
        Dim graficos As FileStream
        Dim entrada As BinaryReader
        graficos = New FileStream(archivo, FileMode.Open, FileAccess.Read)
        Try
            entrada = New BinaryReader(graficos)
            base_icono = BitConverter.ToInt32(limites_arr, 0)
            entrada.BaseStream.Position = base_icono + &H20
            ' One byte past the 512 pixel bytes is read because devuelveme reads each byte as part
            ' of a 16-bit value, which at byte 511 also touches byte 512.
            bytetiles = entrada.ReadBytes(513)
        Finally
            graficos.Close()
        End Try
    End Sub
    ''' <summary>
    ''' "1010" gives 2 + 8 = 10; the last character is the lowest bit.
    ''' </summary>
    Function bits_a_entero(ByVal input As String) As Integer
        Dim i As Integer
        Dim resultado As Integer = 0
        i = 0
        For i = 0 To 3
            Dim temp As Integer
            temp = Integer.Parse(input.Substring(3 - i, 1))
            resultado += temp * Convert.ToInt16(Math.Pow(2, i))
        Next
        Return resultado
    End Function
End Class
