Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Stands in for a browser on one page of the running admin site: it reads the page's form fields
''' (hidden ones included), lets a test fill them in, and posts the form back as a button click or
''' an auto-postback would. Names are given by their end, e.g. "CreateRole1$txtRoleName".
''' </summary>
Public Class WebForm
    Public Const Site As String = "http://localhost:8080/"

    Private ReadOnly _url As String
    Private ReadOnly _fields As New Dictionary(Of String, String)
    Private _html As String

    Public Sub New(ByVal page As String)
        _url = Site & page
        Load(Send(Nothing))
    End Sub

    Public ReadOnly Property Html() As String
        Get
            Return _html
        End Get
    End Property

    ''' <summary>The text of the element whose id ends with the given control path.</summary>
    Public Function Text(ByVal path As String) As String
        Return Regex.Match(_html, "id=""[^""]*" & Regex.Escape(path.Replace("$", "_")) & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Public Sub SetValue(ByVal path As String, ByVal value As String)
        _fields(FullName(path)) = value
    End Sub

    Public Sub Check(ByVal path As String, ByVal checked As Boolean)
        If checked Then _fields(FullName(path)) = "on" Else _fields.Remove(FullName(path))
    End Sub

    ''' <summary>Ticks or clears the check box whose label is the given text.</summary>
    Public Sub CheckLabelled(ByVal label As String, ByVal checked As Boolean)
        Dim id As String = Regex.Match(_html, "<label for=""([^""]+)"">" & Regex.Escape(label) & "</label>").Groups(1).Value
        Check(Regex.Match(_html, "id=""" & id & """[^>]*name=""([^""]+)""").Groups(1).Value, checked)
    End Sub

    Public Sub Click(ByVal path As String)
        Dim name As String = FullName(path)
        Dim value As String = Attribute(Regex.Match(_html, "<input[^>]*name=""" & Regex.Escape(name) & """[^>]*>").Value, "value")
        Post(New String() {name, If(value, "")})
    End Sub

    ''' <summary>Clicks the image button of that name in the table row that shows the given text.</summary>
    Public Sub ClickInRow(ByVal rowText As String, ByVal button As String)
        Dim row As String = Regex.Matches(_html, "<tr>.*?</tr>", RegexOptions.Singleline).Cast(Of Match)().
            First(Function(m) m.Value.Contains(">" & rowText & "<")).Value
        Dim name As String = Regex.Match(row, "name=""([^""]*\$" & button & ")""").Groups(1).Value
        Post(New String() {name & ".x", "1", name & ".y", "1"})
    End Sub

    ''' <summary>Changes a control that posts back on change (a drop-down or a check box).</summary>
    Public Sub Change(ByVal path As String, ByVal value As String)
        If value Is Nothing Then _fields.Remove(FullName(path)) Else _fields(FullName(path)) = value
        _fields("__EVENTTARGET") = FullName(path)
        Post(New String() {})
    End Sub

    Private Function FullName(ByVal path As String) As String
        For Each m As Match In Regex.Matches(_html, "name=""([^""]+)""")
            Dim name As String = m.Groups(1).Value
            If name = path OrElse name.EndsWith("$" & path) Then Return name
        Next
        Throw New KeyNotFoundException(path)
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Private Sub Post(ByVal extra() As String)
        Dim body As New StringBuilder
        For Each field As KeyValuePair(Of String, String) In _fields
            body.Append(WebUtility.UrlEncode(field.Key)).Append("="c).Append(WebUtility.UrlEncode(field.Value)).Append("&"c)
        Next
        For i As Integer = 0 To extra.Length - 1 Step 2
            body.Append(WebUtility.UrlEncode(extra(i))).Append("="c).Append(WebUtility.UrlEncode(extra(i + 1))).Append("&"c)
        Next
        Load(Send(body.ToString()))
    End Sub

    Private Function Send(ByVal body As String) As String
        Using client As New WebClient
            client.Encoding = Encoding.UTF8
            Try
                If body Is Nothing Then Return client.DownloadString(_url)
                client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                Return client.UploadString(_url, body)
            Catch ex As WebException When ex.Response IsNot Nothing
                Using reader As New StreamReader(ex.Response.GetResponseStream())
                    Throw New WebException(ex.Message & Environment.NewLine & reader.ReadToEnd(), ex)
                End Using
            End Try
        End Using
    End Function

    ''' <summary>Keeps what a browser would send: enabled fields, ticked boxes, chosen options.</summary>
    Private Sub Load(ByVal html As String)
        _html = html
        _fields.Clear()
        For Each m As Match In Regex.Matches(html, "<input\s[^>]*>")
            Dim name As String = Attribute(m.Value, "name")
            If name Is Nothing OrElse Attribute(m.Value, "disabled") IsNot Nothing Then Continue For
            Select Case Attribute(m.Value, "type")
                Case "checkbox", "radio"
                    If Attribute(m.Value, "checked") IsNot Nothing Then _fields(name) = If(Attribute(m.Value, "value"), "on")
                Case "submit", "image", "button"
                Case Else
                    _fields(name) = If(Attribute(m.Value, "value"), "")
            End Select
        Next
        For Each m As Match In Regex.Matches(html, "<select\s[^>]*>.*?</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(m.Value, "<option\s[^>]*>")
            If options.Count = 0 OrElse Attribute(m.Value, "disabled") IsNot Nothing Then Continue For
            Dim chosen As Match = options.Cast(Of Match)().FirstOrDefault(Function(o) o.Value.Contains("selected="))
            _fields(Attribute(m.Value, "name")) = Attribute(If(chosen, options(0)).Value, "value")
        Next
    End Sub
End Class
