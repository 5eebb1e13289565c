// Stand-in for the e-file web service (sign-in and filing server), which cannot be had here.
// It answers the program's calls (WebApiCall in the view models) on http://127.0.0.1:<port>/ from
// what it is sent, and keeps its accounts, sessions and filings while it runs:
//   POST /api/token     client or refresh token (two lines: access, refresh)
//   POST /api/verify    InactivePartnerProductKey unless the productKey is active; else ValidUser or InValidUser for the e-mail
//   POST /api/register  "true" when the product key is active and the account is new
//   POST /api/login     VALID!! with header X-Session-Token, or "Error: ..." (also for a product key that is not active)
//   POST /api/landing   the address of the site's page for a service, opened with the session
//   POST /api/upload    an e-file workbook (ImportExport.Efile), read back and counted: "Accepted: n"
//   GET  /<service>?session=...  the page: the account and its filings
// The partner product key check stays in force: no start option, setting or environment makes a
// product key active, so a started stand-in refuses every key, the empty one too. Only a test's
// own call in its own process adds a key to ActiveKeys (the e-file tests, for their own database).
// Start: mono EfileService.exe [port]   (default port 8766)
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using FireFormInterfaces;
using ImportExport.Efile;

namespace EfileService
{
    /// <summary>The exported payer and recipient columns the service reads.</summary>
    public class Payers_Recipients
    {
        public string PFIN { get; set; }
        public string PName { get; set; }
        public string RFIN { get; set; }
        public string RName1 { get; set; }
        public string RName2 { get; set; }
    }

    class Account
    {
        public string Password, FirstName, LastName, Company, Site;
        public List<string> Filings = new List<string>();
        public int FiledForms, ExportedRecipients;
    }

    public static class Program
    {
        static readonly Dictionary<string, Account> Accounts = new Dictionary<string, Account>(StringComparer.OrdinalIgnoreCase);
        static readonly HashSet<string> Tokens = new HashSet<string>();
        static readonly Dictionary<string, string> Sessions = new Dictionary<string, string>();
        /// <summary>The active product keys: empty on every start; only a test's own call adds one.</summary>
        public static readonly HashSet<string> ActiveKeys = new HashSet<string>(StringComparer.OrdinalIgnoreCase);

        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8766;
            var listener = Listen(port);
            Console.WriteLine($"e-file stand-in listening on http://127.0.0.1:{port}/ (no product key active)");
            Serve(listener);
        }

        public static HttpListener Listen(int port)
        {
            var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            return listener;
        }

        /// <summary>Answers the listener's requests until it is closed.</summary>
        public static void Serve(HttpListener listener)
        {
            while (true)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (Exception) when (!listener.IsListening) { return; }
                string reply;
                try { reply = Answer(context); }
                catch (Exception ex) { reply = "Error: " + ex.Message; }
                byte[] bytes = Encoding.UTF8.GetBytes(reply);
                context.Response.ContentType = reply.StartsWith("<") ? "text/html" : "text/plain";
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        static string NewToken() => Guid.NewGuid().ToString("N");

        static string Answer(HttpListenerContext context)
        {
            var request = context.Request;
            string path = request.Url.AbsolutePath.Trim('/');
            if (path == "api/upload")
                return Upload(request.QueryString, request.InputStream);
            NameValueCollection form = request.HttpMethod == "POST"
                ? Form(new StreamReader(request.InputStream).ReadToEnd()) : request.QueryString;
            string email = form["email"] ?? "";
            Accounts.TryGetValue(email, out Account account);
            bool keyActive = ActiveKeys.Contains((form["productKey"] ?? "").Trim());
            switch (path)
            {
                case "api/token":
                    if (form["grant_type"] == "refresh_token" && !Tokens.Contains(form["refresh_token"] ?? ""))
                        return "Error: unknown refresh token.";
                    string access = NewToken(), refresh = NewToken();
                    Tokens.Add(access);
                    Tokens.Add(refresh);
                    return access + "\n" + refresh;
                case "api/verify":
                    if (!keyActive) return "InactivePartnerProductKey";
                    return account == null ? "InValidUser" : "ValidUser";
                case "api/register":
                    if (!keyActive) return "InactivePartnerProductKey";
                    if (!Tokens.Contains(form["token"] ?? "") || account != null || email == "") return "false";
                    Accounts[email] = new Account { Password = form["password"], FirstName = form["firstName"], LastName = form["lastName"], Company = form["company"], Site = form["site"] };
                    return "true";
                case "api/login":
                    if (!keyActive) return "Error: InactivePartnerProductKey - e-file access is denied; the product key is inactive.";
                    if (!Tokens.Contains(form["token"] ?? "")) return "Error: Bad Request - the token is unknown.";
                    if (account == null || account.Password != form["password"]) return "Error: The e-mail or password is incorrect.";
                    string session = NewToken();
                    Sessions[session] = email;
                    context.Response.AddHeader("X-Session-Token", session);
                    return "VALID!!";
                case "api/landing":
                    if (!Sessions.ContainsKey(form["session"] ?? "")) return "Error: Session expired. Please log in again.";
                    return $"http://{request.Url.Authority}/{form["service"]}?session={form["session"]}";
                default:
                    if (!Sessions.TryGetValue(request.QueryString["session"] ?? "", out string owner)) return "Error: Session expired. Please log in again.";
                    account = Accounts[owner];
                    return $"<html><body><h1>{WebUtility.HtmlEncode(path)}</h1><p>Account: {WebUtility.HtmlEncode(owner)}</p>" +
                           $"<p>Filed forms: {account.FiledForms}</p><p>Exported recipients: {account.ExportedRecipients}</p><ul>" +
                           string.Concat(account.Filings.Select(f => "<li>" + WebUtility.HtmlEncode(f) + "</li>")) + "</ul></body></html>";
            }
        }

        /// <summary>
        /// The fields of a form body. Not System.Web's HttpUtility: under Mono, in an AppDomain that
        /// is not the first (the e-file tests'), it swaps that domain's configuration for its own.
        /// </summary>
        static NameValueCollection Form(string body)
        {
            var form = new NameValueCollection();
            foreach (var field in body.Split(new[] { '&' }, StringSplitOptions.RemoveEmptyEntries))
            {
                var pair = field.Split(new[] { '=' }, 2);
                form.Add(WebUtility.UrlDecode(pair[0]), WebUtility.UrlDecode(pair.Length > 1 ? pair[1] : ""));
            }
            return form;
        }

        /// <summary>Reads the workbook back with ImportExport.Efile and files its records to the session's account.</summary>
        static string Upload(NameValueCollection query, Stream body)
        {
            if (!Sessions.TryGetValue(query["session"] ?? "", out string owner)) return "Error: Session expired. Please log in again.";
            var types = new Dictionary<Type, Type> { { typeof(Payers_Recipients), typeof(Payers_Recipients) } };
            foreach (var type in typeof(IFireFormPayer).Assembly.GetTypes().Where(t => t.IsClass && t.Namespace == "FireFormData.Forms2020" && typeof(IFireFormPayer).IsAssignableFrom(t)))
                types[type.GetInterfaces().FirstOrDefault(i => i.GetCustomAttributes(typeof(DataInterfaceAttribute), false).Any()) ?? type] = type;
            var workbook = new MemoryStream();
            body.CopyTo(workbook);
            var importer = new ImportExcelData();
            var records = importer.Import(workbook, types);
            var problems = importer.ImportExceptions().SelectMany(e => e.Value).ToList();
            if (problems.Count > 0) return "Error: " + problems[0].Message;
            if (records.Count == 0) return "Error: The workbook holds no records.";
            var account = Accounts[owner];
            if (query["formType"] == "Payers_Recipients")
                account.ExportedRecipients += records.Count;
            else
                account.FiledForms += records.Count;
            account.Filings.Add($"{DateTime.Now:g} {query["formType"]}: {records.Count} ({string.Join(", ", records.OfType<IFireFormRecipient>().Select(r => r.FirstName).Concat(records.OfType<Payers_Recipients>().Select(r => r.PName + " / " + r.RName1)))})");
            return "Accepted: " + records.Count;
        }
    }
}
