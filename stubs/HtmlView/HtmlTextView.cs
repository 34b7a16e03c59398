// Stand-in (not a browser): takes the place of System.Windows.Forms.WebBrowser where 005_FanSelector
// declares one. It shows the text of an html page (tags dropped, blocks on their own lines, table
// cells apart by tabs, entities decoded) in a read-only text box.
using System;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace HtmlView
{
    public class HtmlTextView : TextBox
    {
        string documentText = "";

        public HtmlTextView()
        {
            Multiline = true;
            ReadOnly = true;
            ScrollBars = ScrollBars.Vertical;
            BackColor = System.Drawing.SystemColors.Window;
        }

        /// <summary>The page shown, as html; setting it shows its text.</summary>
        public string DocumentText
        {
            get => documentText;
            set { documentText = value ?? ""; Url = null; Text = PageText(documentText); }
        }

        /// <summary>The file shown last by Navigate.</summary>
        public Uri Url { get; private set; }

        /// <summary>Shows the page in a file (a path or a file: address).</summary>
        public void Navigate(string urlString)
        {
            string path = urlString.StartsWith("file:", StringComparison.OrdinalIgnoreCase) ? new Uri(urlString).LocalPath : urlString;
            DocumentText = File.ReadAllText(path);
            Url = new Uri(Path.GetFullPath(path));
        }

        /// <summary>The text a reader sees in an html page.</summary>
        public static string PageText(string html)
        {
            string text = Regex.Replace(html, @"<(script|style|head)\b.*?</\1\s*>", "", RegexOptions.Singleline | RegexOptions.IgnoreCase);
            text = Regex.Replace(text, @"\s+", " ");
            text = Regex.Replace(text, @"<\s*(br|/p|/h[1-6]|/tr|/li|/div|/table|/caption)\b[^>]*>", "\n", RegexOptions.IgnoreCase);
            text = Regex.Replace(text, @"<\s*(li)\b[^>]*>", "\n• ", RegexOptions.IgnoreCase);
            text = Regex.Replace(text, @"</\s*t[dh]\s*>", "\t", RegexOptions.IgnoreCase);
            text = Regex.Replace(text, @"<[^>]*>", "");
            text = WebUtility.HtmlDecode(text);
            text = Regex.Replace(text, @"[ \t]*\n[ \t]*", "\n");
            text = Regex.Replace(text, @"\n{3,}", "\n\n");
            return text.Trim().Replace("\n", Environment.NewLine);
        }
    }
}
