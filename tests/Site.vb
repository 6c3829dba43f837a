Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The running site (bash run.sh test starts it) and its database: each test clears the tables,
''' inserts its own rows and talks to the page over HTTP as a browser does.
''' </summary>
Public Class Site
    Public Const Url As String = "http://127.0.0.1:8080"
    Public Shared ReadOnly LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "src", "App_Data", "PaymentMode.log")
    Public ReadOnly Client As HttpClient

    Public Sub New(Optional ByVal followRedirects As Boolean = True)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = followRedirects})
        Exec("DELETE FROM HOSPITAL; DELETE FROM BANKPAYMENT; DELETE FROM BANK; DELETE FROM SWIPEMACHINE; DELETE FROM CUSTOMER; DELETE FROM OPRECEIPTCOUNTER; DELETE FROM MANDATORYFIELD; DELETE FROM BILLMASTER;")
    End Sub

    ''' <summary>The rows most tests need: hospital H1 keeping 3 decimals and the lists.</summary>
    Public Sub AddHospitalRows()
        Exec("INSERT INTO HOSPITAL VALUES ('H1', 3); INSERT INTO OPRECEIPTCOUNTER VALUES ('H1', 41);
              INSERT INTO BANKPAYMENT VALUES ('1', 'B', 'Cheque'), ('2', 'D', 'Demand Draft');
              INSERT INTO BANK VALUES ('SBI', 'State Bank'), ('HDF', 'HDFC');
              INSERT INTO SWIPEMACHINE VALUES ('SW1', 'Front desk', 'HDF', 1), ('SW2', 'Pharmacy', 'SBI', 0);
              INSERT INTO CUSTOMER VALUES ('C1', 'Walk-in', 0), ('C2', 'Insurer', 1);
              INSERT INTO MANDATORYFIELD VALUES ('BILLING', 'BMC_CARDNO'), ('PHARMACY', 'BMC_CARDNAME');")
    End Sub

    Public Shared Sub Exec(ByVal sql As String)
        Using con As New MySqlConnection("Server=127.0.0.1;Database=billing;User ID=billing;Password=billing;")
            con.Open()
            Using cmd As New MySqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub SignIn(ByVal hoCode As String)
        Dim answer As HttpResponseMessage = Client.GetAsync(Url & "/Login.aspx?UserName=tester&HoCode=" & hoCode).Result
        Assert.True(answer.IsSuccessStatusCode)
    End Sub

    Public Function GetPage(ByVal query As String) As String
        Return Client.GetAsync(Url & "/Billing/PaymentMode.aspx?" & query).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>Posts to the site; with ajaxDelta, as a partial postback.</summary>
    Public Function Post(ByVal path As String, ByVal content As HttpContent, Optional ByVal ajaxDelta As Boolean = False) As String
        Dim request As New HttpRequestMessage(HttpMethod.Post, Url & path) With {.Content = content}
        If ajaxDelta Then request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return Client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
    End Function

    Public Function CallGetswipemachine(ByVal json As String) As String
        Return Post("/Billing/PaymentMode.aspx/Getswipemachine", New StringContent(json, Encoding.UTF8, "application/json"))
    End Function

    ''' <summary>The value attribute of the input with this id, Nothing when there is none.</summary>
    Public Shared Function Value(ByVal html As String, ByVal id As String) As String
        Dim tag As Match = Regex.Match(html, "<input[^>]*\bid=""" & id & """[^>]*>")
        If Not tag.Success Then Return Nothing
        Dim m As Match = Regex.Match(tag.Value, "\bvalue=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), "")
    End Function

    ''' <summary>The value of the selected option of the select with this id.</summary>
    Public Shared Function Selected(ByVal html As String, ByVal id As String) As String
        Dim list As Match = Regex.Match(html, "<select[^>]*\bid=""" & id & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        Return Regex.Match(list.Groups(1).Value, "<option selected=""selected"" value=""([^""]*)""").Groups(1).Value
    End Function

    ''' <summary>Every input the page rendered, by name, as a browser posts them.</summary>
    Public Shared Function Inputs(ByVal html As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(html, "<input[^>]*\bname=""([^""]*)""[^>]*>")
            fields(tag.Groups(1).Value) = Value(html, Regex.Match(tag.Value, "\bid=""([^""]*)""").Groups(1).Value)
        Next
        Return fields
    End Function

    Public Shared Function LogLines() As String()
        Return If(File.Exists(LogFile), File.ReadAllLines(LogFile), New String() {})
    End Function
End Class
