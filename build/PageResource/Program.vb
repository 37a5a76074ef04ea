' Build step: writes the compiled page's string resource (Win32 resource 101) from the .aspx.
' The designer's WriteUTF8ResourceString / CreateResourceBasedLiteralControl calls name (offset, size)
' slots; each slot gets the .aspx text that stands between the same controls, padded with spaces.

Module Program
    ' Where each slot's text ends, in offset order: a marker and which occurrence of it.
    ' A marker inside a tag (an id) ends the slot at that tag's "<".
    ReadOnly SlotEnds As String() = {
        "<%=", "<%=#2", "<%=#8", "</head>",
        "</HeaderTemplate>", "</HeaderTemplate>#2", "id=""txtdate""#2",
        "id=""txtEarlierSession""", "id=""txtLastSession""", "id=""txtHOHerpesSimplex""",
        "id=""txtHOEpilepsy""", "id=""txtHOKeloidalTendency""", "ID=""RadPregnancy""",
        "ID=""RadBleedingAbnormality""", "ID=""RadPsoriasis""", "ID=""RadHODiabetes""",
        "ID=""rptmedication""", "id=""hdnEditMode""", "id=""divconfirmation""", "ID=""btSave"""}

    ' The end of a server construct: the text before a slot starts after the last of these.
    ReadOnly ServerEnd As New Regex("<link[^>]*>|%>|runat=""server""[^>]*>|</textarea>|</asp:\w+>|</?\w+Template>")

    Function Main(args As String()) As Integer
        Dim aspx = File.ReadAllText(args(0))
        Dim slots = Regex.Matches(File.ReadAllText(args(1)), "(?:WriteUTF8ResourceString\(__w, |CreateResourceBasedLiteralControl\()(\d+), (\d+)").
            Cast(Of Match)().Select(Function(m) (Offset:=CInt(m.Groups(1).Value), Size:=CInt(m.Groups(2).Value))).
            OrderBy(Function(s) s.Offset).ToList()
        If slots.Count <> SlotEnds.Length Then
            Console.Error.WriteLine("PageResource: the designer names " & slots.Count & " slots, expected " & SlotEnds.Length)
            Return 1
        End If
        Dim data(slots.Last().Offset + slots.Last().Size - 1) As Byte
        For i = 0 To slots.Count - 1
            Dim text = SlotText(aspx, SlotEnds(i))
            Dim bytes = Encoding.UTF8.GetBytes(text)
            If bytes.Length > slots(i).Size Then
                Console.Error.WriteLine("PageResource: slot " & i & " holds " & slots(i).Size & " bytes, the .aspx has " & bytes.Length & " before " & SlotEnds(i))
                Return 1
            End If
            ' Pad in the last white space that holds a line break, where spaces are harmless.
            Dim breaks = Regex.Matches(text, "\s*\n\s*")
            Dim at = If(breaks.Count > 0, breaks(breaks.Count - 1).Index, text.Length)
            text = text.Insert(at, New String(" "c, slots(i).Size - bytes.Length))
            Encoding.UTF8.GetBytes(text).CopyTo(data, slots(i).Offset)
        Next
        WriteRes(args(2), data)
        Return 0
    End Function

    Function SlotText(aspx As String, slotEnd As String) As String
        Dim parts = slotEnd.Split("#"c)
        Dim pos = -1
        For n = 1 To If(parts.Length > 1, CInt(parts(1)), 1)
            pos = aspx.IndexOf(parts(0), pos + 1, StringComparison.Ordinal)
            If pos < 0 Then Throw New InvalidDataException("marker not found in the .aspx: " & slotEnd)
        Next
        pos = aspx.LastIndexOf("<"c, pos)
        Dim start = ServerEnd.Matches(aspx.Substring(0, pos)).Cast(Of Match)().Last()
        Return aspx.Substring(start.Index + start.Length, pos - start.Index - start.Length)
    End Function

    ' A .res file: an empty header entry, then resource RCDATA (10) named 101, padded to 4 bytes.
    Sub WriteRes(path As String, data As Byte())
        Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(path)))
        Using w As New BinaryWriter(File.Create(path))
            For Each entry In {(Size:=0, Type:=0US, Name:=0US, Flags:=0US), (Size:=data.Length, Type:=10US, Name:=101US, Flags:=&H30US)}
                w.Write(entry.Size) : w.Write(32)
                w.Write(&HFFFFUS) : w.Write(entry.Type) : w.Write(&HFFFFUS) : w.Write(entry.Name)
                w.Write(0) : w.Write(entry.Flags) : w.Write(0US) : w.Write(0) : w.Write(0)
            Next
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
