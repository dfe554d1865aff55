/*
 * Runs the site in its own process and posts its form as a browser would. Host is shared by the
 * tests through IClassFixture: it starts the serve script from the solution folder, waits for the
 * page to answer and kills the process afterwards. Post and ResultBox build a postback and read
 * the result box back out of the reply.
 */
using System;
using System.Collections.Specialized;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Web;
using Xunit;

namespace BradaDex.Tests
{
    // The site served the README's way (002_BradaDex/host/serve, run from the project's root after the setup line).
    public class Host : IDisposable
    {
        public const string Page = "http://127.0.0.1:8002/Default.aspx";
        readonly Process serve;

        public Host()
        {
            string root = AppDomain.CurrentDomain.BaseDirectory;
            // Climbs from the test binaries' folder to the one holding the solution file; if there
            // is none, the path becomes null and Path.Combine throws.
            while (!File.Exists(Path.Combine(root, "AddressLookup.sln")))
                root = Path.GetDirectoryName(root);
            serve = Process.Start(new ProcessStartInfo("bash", "002_BradaDex/host/serve") { WorkingDirectory = root, UseShellExecute = false });
            // Polls every 500 ms; after 120 failed tries the filter lets the WebException out, so
            // the fixture fails after about a minute.
            for (int tries = 0; ; tries++)
            {
                try { new WebClient { Proxy = null }.DownloadString(Page); return; }
                catch (WebException) when (tries < 120) { Thread.Sleep(500); }
            }
        }

        public void Dispose()
        {
            Process.Start("kill", serve.Id.ToString()).WaitForExit();
        }
    }

    public class DefaultPageTests : IClassFixture<Host>
    {
        // Fetches the page, then posts its form back with the address typed and Query pressed.
        static string Post(string address)
        {
            WebClient client = new WebClient { Proxy = null };
            string page = client.DownloadString(Host.Page);
            NameValueCollection form = new NameValueCollection();
            // Hidden inputs such as view state are sent back so the page sees a postback of its
            // own form; the pattern matches them only when their attributes come in this order.
            foreach (Match hidden in Regex.Matches(page, "<input type=\"hidden\" name=\"([^\"]+)\" id=\"[^\"]+\" value=\"([^\"]*)\""))
                form.Add(hidden.Groups[1].Value, hidden.Groups[2].Value);
            form.Add("ctl00$MainContent$txtIPAddress", address);
            // Posting the button's name with its value tells the page which button was pressed.
            form.Add("ctl00$MainContent$btnQuery", "Query");
            return Encoding.UTF8.GetString(client.UploadValues(Host.Page, form));
        }

        static string ResultBox(string response)
        {
            // Singleline lets the lazy match span lines; with no text area the group is empty and
            // the result is "".
            return HttpUtility.HtmlDecode(Regex.Match(response, "<textarea[^>]*>(.*?)</textarea>", RegexOptions.Singleline).Groups[1].Value).Trim();
        }

        [Fact]
        public void PostedAddressFillsTheResultBoxWithTheLabelledLines()
        {
            string[] lines = ResultBox(Post("8.8.8.8")).Split('\n');
            Assert.Equal(21, lines.Length);
            Assert.Equal("IP Address: 8.8.8.8", lines[0]);
            Assert.Equal("Country Name: United States of America", lines[3]);
            Assert.Equal("Usage Type: -", lines[20]);
        }

        [Theory]
        [InlineData("", "IP Address cannot be blank.")]
        [InlineData("   ", "IP Address cannot be blank.")]
        [InlineData("999.1.1.1", "Invalid IP Address.")]
        public void BadInputWritesItsMessageToTheResponse(string address, string message)
        {
            string response = Post(address);
            // The message comes straight before the doctype, so it is written ahead of the page
            // markup.
            Assert.StartsWith(message + "<!DOCTYPE html>", response);
            Assert.Equal("", ResultBox(response));
        }
    }
}
