using System;
using System.Collections;
using System.Configuration;
using System.IO;
using GALRIRIX.Web;

// News example: the host's part. It starts the news server stand-in on the address of the NewsUrl setting,
// reads the news after the last number kept from the previous run, keeps the new last number, and opens the
// all-news page through the shell. Run it twice: the second run finds nothing new.
static class Program
{
    static void Main()
    {
        string url = ConfigurationManager.AppSettings["NewsUrl"];
        var server = new NewsServer(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "news.xml"), new Uri(url).Port);
        try
        {
            int last = WebNews.LastMessageNumber;
            Console.WriteLine("Last news number kept: " + last);
            var args = new ArrayList { new WebNewsArgumentInfo("version", "1.0"), new WebNewsArgumentInfo("last_message_num", last.ToString()) };
            WebNews.Init(new WebNewsInfo(url, "get_news", "all_news", args));
            IList news = WebNews.Instance.CheckWebNews(false, string.Empty, 0, string.Empty, string.Empty, ref last);
            foreach (WebNew n in news)
                Console.WriteLine("{0}{1}: {2}{3}", n.IsImportant ? "[!] " : "", n.Title, n.Body.Trim(),
                    n.IsVoting ? " (vote until " + n.ActiveTo + ")" : "");
            Console.WriteLine(news.Count + " new; last number now " + last);
            WebNews.LastMessageNumber = last;
            WebNews.Instance.ReadAllNews(false, string.Empty, string.Empty, string.Empty);
        }
        finally
        {
            server.Stop();
        }
    }
}
