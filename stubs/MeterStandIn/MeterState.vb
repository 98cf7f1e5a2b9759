' Stands in for the memory of a CL-70F meter: its status, settings, presets and stored readings,
' kept in a plain text file that a person can edit (format: the comment block of state.txt).
Imports System.Globalization
Imports System.IO

''' <summary>One [section] of the state file: its "key = value" lines in order.</summary>
Public Class Section
    Public ReadOnly Name As String
    Private ReadOnly Keys As New List(Of String)
    Private ReadOnly Values As New Dictionary(Of String, String)
    ''' <summary>The readings of a [title] section.</summary>
    Public ReadOnly Readings As New List(Of Section)

    Public Sub New(name As String)
        Me.Name = name
    End Sub

    Default Public Property Item(key As String) As String
        Get
            Return If(Values.ContainsKey(key), Values(key), "")
        End Get
        Set(value As String)
            If Not Values.ContainsKey(key) Then Keys.Add(key)
            Values(key) = value
        End Set
    End Property

    Public Function Num(key As String) As Double
        Dim Nums = Me.Nums(key)
        Return If(Nums.Length = 0, 0, Nums(0))
    End Function

    Public Function Nums(key As String) As Double()
        Return Item(key).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries).Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray()
    End Function

    Public Overrides Function ToString() As String
        Return "[" & Name & "]" & vbLf & String.Concat(Keys.Select(Function(k) k & " =" & If(Values(k) = "", "", " " & Values(k)) & vbLf))
    End Function
End Class

Public Class MeterState
    Public ReadOnly Path As String
    Public Meter As Section
    Public ReadOnly Presets(1, 4) As Section
    Public ReadOnly Titles As New List(Of Section)
    Private Header As String = ""
    Private LastText As String

    Public Sub New(path As String)
        Me.Path = System.IO.Path.GetFullPath(path)
        Refresh()
    End Sub

    ''' <summary>Loads the file again when its text has changed since the last load or save.</summary>
    Public Sub Refresh()
        Dim Text = File.ReadAllText(Path)
        If Text = LastText Then Return
        Dim Lines = Text.Replace(vbCr, "").Split(ControlChars.Lf)
        Dim i = 0
        Header = ""
        While i < Lines.Length AndAlso (Lines(i).Trim() = "" OrElse Lines(i).StartsWith("#"))
            Header &= Lines(i) & vbLf
            i += 1
        End While
        Meter = New Section("meter")
        Titles.Clear()
        ClearPresets()
        Dim Current As Section = Meter
        For i = i To Lines.Length - 1
            Dim Line = Lines(i).Trim()
            If Line = "" OrElse Line.StartsWith("#") Then Continue For
            If Line.StartsWith("[") Then
                Dim Name = Line.Trim("["c, "]"c).Trim()
                Current = New Section(Name)
                If Name = "meter" Then
                    Meter = Current
                ElseIf Name = "title" Then
                    Titles.Add(Current)
                ElseIf Name = "reading" Then
                    Titles.Last().Readings.Add(Current)
                ElseIf Name.StartsWith("preset") Then
                    Dim p = Name.Split(" "c)
                    Presets(Integer.Parse(p(1)), Integer.Parse(p(2)) - 1) = Current
                End If
            Else
                Dim Eq = Line.IndexOf("="c)
                Current(Line.Substring(0, Eq).Trim()) = Line.Substring(Eq + 1).Trim()
            End If
        Next
        ' A reading without an address gets the next free one.
        Dim Readings = Titles.SelectMany(Function(t) t.Readings).ToList()
        Dim NextFree = Readings.Select(Function(r) If(r("address") = "", 0, Integer.Parse(r("address")))).DefaultIfEmpty(0).Max() + 1
        For Each r In Readings.Where(Function(x) x("address") = "")
            r("address") = NextFree.ToString("D4")
            NextFree += 1
        Next
        LastText = Text
    End Sub

    Public Sub Save()
        Dim Sections As New List(Of Section) From {Meter}
        Sections.AddRange(Presets.Cast(Of Section)())
        For Each Title In Titles
            Sections.Add(Title)
            Sections.AddRange(Title.Readings)
        Next
        Dim Text = Header & String.Join(vbLf, Sections)
        File.WriteAllText(Path, Text)
        LastText = Text
    End Sub

    ''' <summary>All ten presets back to empty ones.</summary>
    Public Sub ClearPresets()
        For t = 0 To 1
            For n = 0 To 4
                Presets(t, n) = EmptyPreset(t, n + 1)
            Next
        Next
    End Sub

    Private Shared Function EmptyPreset(t As Integer, n As Integer) As Section
        Dim p As New Section("preset " & t & " " & n.ToString("D2"))
        p("select") = "0"
        p("title") = ""
        p("tcp") = "2500000"
        For Each k In {"duv", "ppfd", "y", "peak", "ra"}
            p(k) = "0"
        Next
        p("r") = String.Join(" ", Enumerable.Repeat("0", 15))
        Return p
    End Function

    ''' <summary>Finds a reading by its address; Nothing when no reading has it.</summary>
    Public Function FindReading(address As String, ByRef title As Section) As Section
        For Each title In Titles
            For Each r In title.Readings
                If r("address") = address Then Return r
            Next
        Next
        Return Nothing
    End Function
End Class
