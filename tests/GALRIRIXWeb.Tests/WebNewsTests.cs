using System;
using System.Collections;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using GALRIRIX.Web;
using Xunit;

// The news of 011 against the news server stand-in (stubs/NewsServer) on 127.0.0.1.
public class WebNewsTests : IDisposable
{
    readonly string _dir = Path.Combine(Path.GetTempPath(), "wn" + Guid.NewGuid().ToString("N"));
    readonly NewsServer _server;

    public WebNewsTests()
    {
        Directory.CreateDirectory(_dir);
        File.WriteAllText(Path.Combine(_dir, "news.xml"),
            "<newsdata>\n" +
            "  <message num=\"1\" important=\"false\"><title>Старая</title><body>Уже прочитана</body></message>\n" +
            "  <message num=\"2\" important=\"true\"><title>Обновление</title><body>Вышла новая версия</body></message>\n" +
            "  <message num=\"3\" important=\"false\" voting=\"true\" active_to=\"2026-12-31\"><title>Опрос</title><body>Оцените программу</body></message>\n" +
            "  <image>logo.png</image>\n" +
            "</newsdata>\n");
        using (var bmp = new Bitmap(2, 2)) bmp.Save(Path.Combine(_dir, "logo.png"));
        var l = new TcpListener(IPAddress.Loopback, 0);
        l.Start();
        int port = ((IPEndPoint)l.LocalEndpoint).Port;
        l.Stop();
        _server = new NewsServer(Path.Combine(_dir, "news.xml"), port);
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _dir);   // where the images go (%APPDATA%)
    }

    public void Dispose()
    {
        _server.Stop();
        Directory.Delete(_dir, true);
    }

    static IList Args(string last)
    {
        return new ArrayList { new WebNewsArgumentInfo("version", "1.0"), new WebNewsArgumentInfo("last_message_num", last), new WebNewsArgumentInfo("pcname", "") };
    }

    [Fact] // The news after the last number, with the data layer's six arguments; the images are downloaded
    public void ReadNews()
    {
        WebNews.Init(new WebNewsInfo(_server.Url, "get_news", "all_news", Args("1")));
        int last = 1;
        IList news = WebNews.Instance.CheckWebNews(false, string.Empty, 0, string.Empty, string.Empty, ref last);
        Assert.Equal(new[] { "Обновление", "Опрос" }, news.Cast<WebNew>().Select(n => n.Title));
        WebNew vote = (WebNew)news[1];
        Assert.True(((WebNew)news[0]).IsImportant && vote.IsVoting && !vote.IsImportant);
        Assert.Equal("2026-12-31", vote.ActiveTo);
        Assert.Equal(3, last);
        Assert.True(File.Exists(Path.Combine(_dir, "ExampleVendor", "SRO", "tmp", "logo.png")));
    }

    [Fact] // The news by POST: the arguments go in the form, and the answer is read the same way
    public void ReadNewsByPost()
    {
        var info = new WebNewsInfo(_server.Url, "get_news", "all_news", Args("2"), true);
        int last = 0;
        IList news = new WebNews(info).CheckWebNews(false, string.Empty, string.Empty, string.Empty, ref last);
        Assert.Equal("Опрос", Assert.Single(news.Cast<WebNew>()).Title);
        Assert.Equal(3, last);
    }

    [Fact] // The all-news page answers, so it is handed to the shell
    public void OpenAllNewsPage()
    {
        string log = Path.Combine(_dir, "opened.txt");
        string shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/shell"));
        Environment.SetEnvironmentVariable("PATH", shell + ":" + Environment.GetEnvironmentVariable("PATH"));
        Environment.SetEnvironmentVariable("SHELL_OPEN_LOG", log);
        new WebNews(new WebNewsInfo(_server.Url, "get_news", "all_news", Args("1"))).ReadAllNews(false, "", "", "");
        for (int i = 0; i < 50 && !File.Exists(log); i++) Thread.Sleep(100);
        Assert.Equal(_server.Url + "all_news?version=1.0&last_message_num=1", File.ReadAllText(log).Trim());
    }

    [Fact] // The last number is kept (registry) and sent back through the request arguments
    public void LastNumberAndArguments()
    {
        int kept = WebNews.LastMessageNumber;   // the user's own number, given back at the end
        WebNews.Init(new WebNewsInfo(_server.Url, "get_news", "all_news", Args("0")));
        int last = 0;
        WebNews.Instance.CheckWebNews(false, "", "", "", ref last);
        WebNews.LastMessageNumber = last;
        WebNews.Instance.UpdateArgumentValue("last_message_num", WebNews.LastMessageNumber.ToString());
        Assert.Empty(WebNews.Instance.CheckWebNews(false, "", "", "", ref last));
        Assert.Equal(3, WebNews.LastMessageNumber);
        WebNews.LastMessageNumber = kept;
    }
}
