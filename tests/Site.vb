Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A visitor of the screen as the running site serves it: signs in at the sign-in stand-in, reads
''' the form and posts it back as the browser does. Each new one loads the database anew.
''' </summary>
Public Class Site
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const ScreenPath As String = "/LabResult/OutsideLabDeliveryMarking.aspx?Module=LR"
    Public Shared ReadOnly SignInValues As New Dictionary(Of String, String) From {{"UserCode", "U1"}, {"UserName", "Admin"}, {"HoCode", "H1"}, {"LbCode", "LAB"}}

    Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}
    Public Html As String

    Public Sub New()
        Dim root As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..")
        Execute("DROP SCHEMA public CASCADE; CREATE SCHEMA public;" & File.ReadAllText(Path.Combine(root, "src", "App_Data", "schema.sql")) &
                File.ReadAllText(Path.Combine(root, "stubs", "sample-data.sql")))
    End Sub

    Public Shared Function Connect() As NpgsqlConnection
        Dim con As New NpgsqlConnection("Host=127.0.0.1;Port=5432;Database=hospital;Username=hospital;Password=hospital")
        con.Open()
        Return con
    End Function

    Public Shared Sub Execute(sql As String)
        Using con = Connect(), cmd As New NpgsqlCommand(sql, con)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The first column of the rows, as text.</summary>
    Public Shared Function Query(sql As String) As List(Of String)
        Dim values As New List(Of String)
        Using con = Connect(), cmd As New NpgsqlCommand(sql, con), reader = cmd.ExecuteReader()
            While reader.Read()
                values.Add(reader(0).ToString())
            End While
        End Using
        Return values
    End Function

    ''' <summary>Delivers tests in a batch, as a save before this one would have.</summary>
    Public Shared Sub Deliver(batchNo As Integer, lab As String, ParamArray tests() As String)
        For Each test In tests
            Execute($"INSERT INTO outlab_delivery SELECT bmc_slno, {batchNo}, localtimestamp, '{lab}', pd_code, tsc_pdcodesub, 0 FROM bill_test WHERE bmc_slno = '{test}'")
        Next
    End Sub

    Public Function SignIn() As Site
        Client.PostAsync("/SignIn.aspx", New FormUrlEncodedContent(SignInValues)).Result.EnsureSuccessStatusCode()
        Return Open()
    End Function

    Public Function Open() As Site
        Dim response = Client.GetAsync(ScreenPath).Result
        Html = response.Content.ReadAsStringAsync().Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return Me
    End Function

    ''' <summary>Posts the form back with the event target and the fields changed ("name=value").</summary>
    Public Function PostBack(target As String, ParamArray changes() As String) As Site
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*name=""([^""]+)""[^>]*>")
            If Not Regex.IsMatch(input.Value, "type=""(button|checkbox)""") Then
                fields(input.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
            End If
        Next
        For Each list As Match In Regex.Matches(Html, "<select name=""([^""]+)"".*?</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(list.Value, "<option (selected=""selected"" )?value=""([^""]*)""")
            fields(list.Groups(1).Value) = options.FirstOrDefault(Function(o) o.Groups(1).Success, options(0)).Groups(2).Value
        Next
        For Each change In changes
            fields(change.Split("="c)(0)) = change.Substring(change.IndexOf("="c) + 1)
        Next
        fields("__EVENTTARGET") = target
        Dim response = Client.PostAsync(ScreenPath, New FormUrlEncodedContent(fields)).Result
        Html = response.Content.ReadAsStringAsync().Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return Me
    End Function

    ''' <summary>The tests listed for delivery, by bill serial no.</summary>
    Public Function Tests() As List(Of String)
        Return Regex.Matches(Html, "\$hdnbmcSlno"" [^>]*value=""([^""]*)""").Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    ''' <summary>The name prefix of the test's row in the list.</summary>
    Private Function Row(test As String) As String
        Return Regex.Match(Html, "name=""(RptOutsideList\$ctl\d+)\$hdnbmcSlno"" [^>]*value=""" & test & """").Groups(1).Value
    End Function

    ''' <summary>The fields that select the test and choose its lab, as the browser posts them.</summary>
    Public Function Choose(test As String, lab As String) As String()
        Return {Row(test) & "$chkSelect=on", Row(test) & "$ddlLab=" & lab}
    End Function

    ''' <summary>The lab preselected for the test.</summary>
    Public Function LabOf(test As String) As String
        Return Regex.Match(Html, "name=""" & Regex.Escape(Row(test)) & "\$ddlLab"".*?<option selected=""selected"" value=""([^""]*)""", RegexOptions.Singleline).Groups(1).Value
    End Function

    ''' <summary>The batches listed: batch no and outside lab.</summary>
    Public Function Batches() As List(Of String)
        Return Regex.Matches(Html, "<td style=""width: 10%;"">\s*([^<]*?)\s*</td>\s*<td [^>]*>\s*(\d+)").Select(Function(m) m.Groups(2).Value & " " & m.Groups(1).Value).ToList()
    End Function

    Public Function Value(id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Html, "id=""" & id & """[^>]*value=""([^""]*)""").Groups(1).Value)
    End Function
End Class
