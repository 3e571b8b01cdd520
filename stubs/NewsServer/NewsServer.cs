// Stand-in for the product news server (the news service the program asks for its latest messages).
// A small HTTP server on 127.0.0.1 that serves the news kept in a data file:
//   <newsdata>
//     <message num="1" important="true" voting="false" active_to="2026-12-31"><title>…</title><body>…</body></message>
//     <image>logo.png</image>            (a file beside the data file)
//   </newsdata>
// GET or POST (query or form fields, multipart too) on any path: the messages numbered above the request's
// last_message_num, as indented XML  news > messages > message(title, body, important[, is_voting, active_to]),
// message_num (the highest number), images > image (URLs on this server); an empty list keeps a line break inside.  GET /images/<name>: that file.
// GET on the all-news path (default /all_news): an HTML page with every message.
// Run: mono NewsServer.exe <data.xml> [port] [all-news path]   (Enter stops it).
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Web;
using System.Xml.Linq;

public class NewsServer
{
    readonly HttpListener _listener = new HttpListener();
    readonly string _dataFile, _allPath;
    public string Url { get; }

    public NewsServer(string dataFile, int port, string allPath = "/all_news")
    {
        _dataFile = Path.GetFullPath(dataFile);
        _allPath = allPath;
        Url = "http://127.0.0.1:" + port + "/";
        _listener.Prefixes.Add(Url);
        _listener.Start();
        _listener.BeginGetContext(OnRequest, null);
    }

    public void Stop() { _listener.Close(); }

    static void Main(string[] args)
    {
        var server = new NewsServer(args[0], args.Length > 1 ? int.Parse(args[1]) : 8765, args.Length > 2 ? args[2] : "/all_news");
        Console.WriteLine("News server stand-in at " + server.Url);
        Console.ReadLine();
        server.Stop();
    }

    void OnRequest(IAsyncResult ar)
    {
        HttpListenerContext ctx;
        try { ctx = _listener.EndGetContext(ar); _listener.BeginGetContext(OnRequest, null); }
        catch (Exception) { return; }   // stopped
        try { Answer(ctx); }
        catch (Exception e) { ctx.Response.StatusCode = 500; Send(ctx, "text/plain", Encoding.UTF8.GetBytes(e.Message)); }
    }

    void Answer(HttpListenerContext ctx)
    {
        string path = ctx.Request.Url.AbsolutePath;
        string dir = Path.GetDirectoryName(_dataFile);
        if (path.StartsWith("/images/"))
        {
            string file = Path.Combine(dir, Path.GetFileName(HttpUtility.UrlDecode(path.Substring(8))));
            if (!File.Exists(file)) { ctx.Response.StatusCode = 404; Send(ctx, "text/plain", new byte[0]); return; }
            Send(ctx, "image/" + Path.GetExtension(file).TrimStart('.'), File.ReadAllBytes(file));
            return;
        }
        XElement data = XElement.Load(_dataFile);
        var messages = data.Elements("message").OrderBy(m => (int)m.Attribute("num")).ToList();
        if (path == _allPath)
        {
            var html = new StringBuilder("<html><head><meta charset=\"utf-8\"><title>Новости</title></head><body>\n");
            foreach (var m in messages)
                html.AppendFormat("<h2>{0}</h2>\n<p>{1}</p>\n", HttpUtility.HtmlEncode((string)m.Element("title")), HttpUtility.HtmlEncode((string)m.Element("body")));
            Send(ctx, "text/html; charset=utf-8", Encoding.UTF8.GetBytes(html.Append("</body></html>\n").ToString()));
            return;
        }
        int last;
        int.TryParse(Argument(ctx.Request, "last_message_num"), out last);
        var fresh = messages.Where(m => (int)m.Attribute("num") > last).ToList();
        var reply = new XElement("news",
            new XElement("messages", fresh.Count == 0 ? "\n  " : null, fresh.Select(m => new XElement("message",
                new XElement("title", (string)m.Element("title")),
                new XElement("body", (string)m.Element("body")),
                new XElement("important", (string)m.Attribute("important") ?? "false"),
                m.Attribute("voting") == null ? null : new XElement("is_voting", (string)m.Attribute("voting")),
                m.Attribute("active_to") == null ? null : new XElement("active_to", (string)m.Attribute("active_to"))))),
            new XElement("message_num", messages.Count == 0 ? 0 : (int)messages.Last().Attribute("num")),
            new XElement("images", data.Elements("image").Any() ? null : "\n  ", data.Elements("image").Select(i => new XElement("image", Url + "images/" + (string)i))));
        Send(ctx, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(reply.ToString()));
    }

    /// <summary>A request argument: from the query, a url-encoded form, or a multipart form.</summary>
    static string Argument(HttpListenerRequest req, string name)
    {
        if (req.QueryString[name] != null) return req.QueryString[name];
        if (!req.HasEntityBody) return null;
        string body = new StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd();
        if ((req.ContentType ?? "").StartsWith("application/x-www-form-urlencoded")) return HttpUtility.ParseQueryString(body)[name];
        Match m = Regex.Match(body, "name=\"" + Regex.Escape(name) + "\"\r\n\r\n([^\r]*)\r\n");
        return m.Success ? m.Groups[1].Value : null;
    }

    static void Send(HttpListenerContext ctx, string type, byte[] data)
    {
        ctx.Response.ContentType = type;
        ctx.Response.ContentLength64 = data.Length;
        ctx.Response.OutputStream.Write(data, 0, data.Length);
        ctx.Response.Close();
    }
}
