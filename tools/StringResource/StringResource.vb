Imports System.IO
Imports System.Text

''' <summary>
''' Writes the precompiled page's string resource from the page's own markup: each run of literal markup that
''' ASP.pharmacystore_grnlistview_aspx reads, at its offset and with its size, as UTF-8 in a Win32 resource file
''' (type 0xEBB, id 101, language 0). The page was compiled from markup with CRLF line ends and more white space,
''' so each run is padded with spaces right after its first white-space character.
''' Usage: StringResource page.aspx output.res
''' </summary>
Module StringResource
    Private Structure Run
        Public Offset, Size As Integer
        Public Anchor, After, Before As String
        Sub New(offset As Integer, size As Integer, anchor As String, after As String, before As String)
            Me.Offset = offset : Me.Size = size : Me.Anchor = anchor : Me.After = after : Me.Before = before
        End Sub
    End Structure

    ' Each run is the markup from just after After to just before Before, both looked for from Anchor on.
    Private ReadOnly Runs As Run() = {
        New Run(0, 2932, "ContentPlaceHolderID=""Masterhead""", "runat=""Server"">", "<%=HttpUtility"),
        New Run(2932, 5494, "", "Request(""BlockAdd""))%>", "<%=DateTime.Today.ToString(""dd MMM yyyy"")"),
        New Run(8426, 5365, "", "ToString(""dd/MM/yyyy"")%>", "<%=Session(""StoreCounter"")%>"),
        New Run(13791, 17495, "", "<%=Session(""StoreCounter"")%>", "</asp:Content>"),
        New Run(31286, 2777, "ID=""rptGRNList""", "<HeaderTemplate>", "<th id=""thPrint"""),
        New Run(34063, 2196, "ID=""rptTempGRNList""", "<HeaderTemplate>", "</HeaderTemplate>"),
        New Run(36259, 339, "", "value=""Search [Alt+R]"" />", "<h1 id=""titleGRN"""),
        New Run(36598, 779, "", ">GRN</h1>", "<input type=""text"" id=""txtItemSearch"""),
        New Run(37377, 1344, "", "placeholder=""PO#"" />", "<input type=""hidden"" id=""hdnItemcode"""),
        New Run(38721, 461, "", "id=""hdnGRNId"" value="""" runat=""server"" />", "<input type=""hidden"" id=""hdnInveDecimal"""),
        New Run(39182, 491, "", "id=""hdnInveDecimal"" value="""" runat=""server"" />", "<div class=""SummaryCount Canceled"""),
        New Run(39673, 1258, "", "id=""hdnTotTxt"" value="""" runat=""server"" />", "<input type=""button""")}

    Function Main(args As String()) As Integer
        Dim markup As String = File.ReadAllText(args(0))
        Dim data As New MemoryStream
        For Each r In Runs
            Dim start As Integer = Find(markup, r.After, Find(markup, r.Anchor, 0)) + r.After.Length
            Dim text As String = markup.Substring(start, Find(markup, r.Before, start) - start)
            Dim padding As Integer = r.Size - Encoding.UTF8.GetByteCount(text)
            If padding < 0 OrElse data.Length <> r.Offset Then
                Console.Error.WriteLine("StringResource: the run at {0} does not fit in {1} bytes", r.Offset, r.Size)
                Return 1
            End If
            Dim space As Integer = text.IndexOfAny({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}) + 1
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(text.Insert(space, New String(" "c, padding)))
            data.Write(bytes, 0, bytes.Length)
        Next

        Using output As New BinaryWriter(File.Create(args(1)))
            WriteEntry(output, 0, 0, {})                      ' the empty entry that opens every .res file
            WriteEntry(output, &HEBB, 101, data.ToArray())
        End Using
        Return 0
    End Function

    Private Function Find(markup As String, marker As String, from As Integer) As Integer
        Dim index As Integer = markup.IndexOf(marker, from, StringComparison.Ordinal)
        If index < 0 Then Throw New InvalidDataException("Not in the page's markup: " & marker)
        Return index
    End Function

    ' A resource header with numeric type and name (32 bytes), then the data padded to four bytes.
    Private Sub WriteEntry(output As BinaryWriter, type As UShort, id As UShort, data As Byte())
        output.Write(data.Length)
        output.Write(32)
        output.Write(&HFFFFUS) : output.Write(type)
        output.Write(&HFFFFUS) : output.Write(id)
        output.Write(0)                 ' data version
        output.Write(If(type = 0, 0US, &H30US))   ' memory flags
        output.Write(0US)               ' language
        output.Write(0)                 ' version
        output.Write(0)                 ' characteristics
        output.Write(data)
        output.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub
End Module
