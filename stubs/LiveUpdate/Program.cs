// Stands in for the live-update SOAP service (ASMX "VersionResponse", SOAP 1.1 document/literal,
// namespace http://tempuri.org/) that the version responder (021) calls through its
// zalsadex/TestLiveUpdate proxies; the real service is not in the repository.
// It answers the proxies' ten operations on 127.0.0.1:<port> from the release data in
// <data folder>/releases.json (else the releases.json shipped beside it), one entry per tax year,
// and appends each download that LogDownload or FilenameAndWriteToDB records to
// <data folder>/downloads.txt.
// Start: dotnet LiveUpdate.dll <port> [<data folder>]
using System.Net;
using System.Text;
using System.Text.Json;
using System.Xml.Linq;

XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
XNamespace tns = "http://tempuri.org/";
var port = int.Parse(args[0]);
var data = Path.GetFullPath(args.Length > 1 ? args[1] : AppContext.BaseDirectory);
Directory.CreateDirectory(data);

var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"LiveUpdate listening on http://127.0.0.1:{port}/ with data in {data}");

while (true)
{
    var context = listener.GetContext();
    XElement answer;
    try
    {
        // ASMX routes on the SOAPAction header; the parameters are the children of the body's element.
        var action = (context.Request.Headers["SOAPAction"] ?? "").Trim('"');
        var call = XDocument.Load(context.Request.InputStream).Root!.Element(soap + "Body")!.Elements().First();
        string Param(string name) => (string?)call.Element(tns + name) ?? "";
        var operation = action.StartsWith(tns.NamespaceName) ? action[tns.NamespaceName.Length..] : action;
        var result = operation switch
        {
            "LogDownload" or "FilenameAndWriteToDB" => Download(operation, Param("Year"), Param("Customer"),
                Param(operation == "LogDownload" ? "Product" : "ID")),
            "CurrentVersion" or "FileSize" or "Filename" or "BulletinNumber" or "BulletinSubject" or "BulletinPath"
                or "CYNETECCurrentVersion" or "CYNETECFilePath" => Release(Param("Year"), operation),
            _ => throw new InvalidOperationException($"Server did not recognize the value of HTTP Header SOAPAction: {action}.")
        };
        answer = new XElement(tns + (operation + "Response"), new XElement(tns + (operation + "Result"), result));
        context.Response.StatusCode = 200;
    }
    catch (Exception ex)
    {
        answer = new XElement(soap + "Fault", new XElement("faultcode", "soap:Server"), new XElement("faultstring", ex.Message));
        context.Response.StatusCode = 500;
    }
    var envelope = new XElement(soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", soap.NamespaceName),
        new XElement(soap + "Body", answer));
    var bytes = Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting));
    context.Response.ContentType = "text/xml; charset=utf-8";
    context.Response.ContentLength64 = bytes.Length;
    context.Response.OutputStream.Write(bytes);
    context.Response.Close();
}

// The value of one field of the tax year's release, read afresh so a start can change the data while it runs.
string Release(string year, string field)
{
    var file = Path.Combine(data, "releases.json");
    if (!File.Exists(file)) file = Path.Combine(AppContext.BaseDirectory, "releases.json");
    using var releases = JsonDocument.Parse(File.ReadAllText(file));
    if (!releases.RootElement.TryGetProperty(year, out var release))
        throw new InvalidOperationException($"No release for tax year {year}.");
    return release.GetProperty(field).ToString();
}

// Appends one download (time, operation, year, customer, product or ID) to the log. LogDownload answers
// with the download's number in the log, FilenameAndWriteToDB with the year's installer file name.
string Download(string operation, string year, string customer, string product)
{
    var filename = operation == "FilenameAndWriteToDB" ? Release(year, "Filename") : null;
    var file = Path.Combine(data, "downloads.txt");
    File.AppendAllText(file, string.Join('\t', DateTime.UtcNow.ToString("o"), operation, year, customer, product) + "\n");
    return filename ?? File.ReadLines(file).Count().ToString();
}
