using System.Collections.Generic;

namespace automlib
{
    public class Classtudu
    {
        /// <summary>The text in lines of at most width characters, broken at spaces; a longer word is cut.</summary>
        public string[] Wrap(string text, int width)
        {
            var lines = new List<string>();
            string line = "";
            foreach (string w0 in (text ?? "").Split(new[] { ' ' }, System.StringSplitOptions.RemoveEmptyEntries))
            {
                string w = w0;
                if (line.Length > 0 && line.Length + 1 + w.Length > width) { lines.Add(line); line = ""; }
                while (w.Length > width && width > 0) { if (line.Length > 0) { lines.Add(line); line = ""; } lines.Add(w.Substring(0, width)); w = w.Substring(width); }
                line = line.Length > 0 ? line + " " + w : w;
            }
            if (line.Length > 0) lines.Add(line);
            return lines.ToArray();
        }
    }
}
