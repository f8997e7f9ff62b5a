Imports System.Text

''' <summary>Builds FITS files for the tests: 80-character cards in 2880-byte blocks, then a data unit.</summary>
Public NotInheritable Class Fits
    Public Shared ReadOnly Data As Byte() = Enumerable.Range(0, 3000).Select(Function(i) CByte((i * 7) Mod 251)).ToArray()

    ''' <summary>A card: quoted values are left-justified, others right-justified in 20 columns.</summary>
    Public Shared Function Card(keyword As String, value As String, Optional comment As String = "") As String
        Dim field As String = If(value.StartsWith("'"), value.PadRight(20), value.PadLeft(20))
        Return (keyword.PadRight(8) & "= " & field & If(comment = "", "", " / " & comment)).PadRight(80).Substring(0, 80)
    End Function

    Public Shared Function Folder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "tordarex-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Writes SIMPLE, BITPIX, NAXIS, NAXIS1, the given cards, END, padding, then Data.</summary>
    Public Shared Function Write(path As String, ParamArray cards() As String) As String
        Dim all As New List(Of String) From {
            Card("SIMPLE", "T", "conforms to FITS standard"), Card("BITPIX", "8", "bits per data value"),
            Card("NAXIS", "1", "number of axes"), Card("NAXIS1", Data.Length.ToString(), "length of axis 1")}
        all.AddRange(cards)
        all.Add("END".PadRight(80))
        Dim header As String = String.Concat(all)
        header = header.PadRight(CInt(Math.Ceiling(header.Length / 2880.0)) * 2880)
        Dim bytes As New List(Of Byte)(Encoding.ASCII.GetBytes(header))
        bytes.AddRange(Data)
        bytes.AddRange(New Byte(2880 - Data.Length Mod 2880 - 1) {})
        File.WriteAllBytes(path, bytes.ToArray())
        Return path
    End Function

    ''' <summary>The header cards of a file, up to and including END.</summary>
    Public Shared Function Cards(path As String) As List(Of String)
        Dim text As String = Encoding.ASCII.GetString(File.ReadAllBytes(path))
        Dim result As New List(Of String)
        For i As Integer = 0 To text.Length - 80 Step 80
            result.Add(text.Substring(i, 80))
            If result.Last().StartsWith("END     ") Then Exit For
        Next
        Return result
    End Function
End Class
