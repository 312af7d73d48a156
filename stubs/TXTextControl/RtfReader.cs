// Part of the TX Text Control stand-in: reads the text, tables, page breaks, JPEG/PNG pictures, header, footer and page setup of an RTF document.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;

namespace TXTextControl
{
    /// <summary>
    /// Only plain text of the body, one header and one footer is kept, together with the page size
    /// and margins. Fonts, sizes, bold, colours and paragraph formatting are dropped, while TX Text
    /// Control keeps them when it loads RTF.
    /// </summary>
    internal sealed class RtfContent
    {
        public readonly StringBuilder Body = new StringBuilder();
        public readonly StringBuilder Header = new StringBuilder();
        public readonly StringBuilder Footer = new StringBuilder();
        public int PaperWidth, PaperHeight, MarginLeft, MarginRight, MarginTop, MarginBottom; // twips, 0 = not given
    }

    internal static class RtfReader
    {
        private enum Target { Body, Header, Footer, Picture, Skip }

        private sealed class State
        {
            public Target Target;
            public int UnicodeSkip = 1;
            public string Blip;
            public StringBuilder Hex;

            public State Copy() => new State { Target = Target, UnicodeSkip = UnicodeSkip };
        }

        private static readonly HashSet<string> SkippedGroups = new HashSet<string>
        {
            "fonttbl", "colortbl", "stylesheet", "info", "listtable", "listoverridetable", "rsidtbl", "generator",
            "xmlnstbl", "themedata", "colorschememapping", "latentstyles", "datastore", "fldinst", "nonshppict",
            "object", "filetbl", "revtbl", "pgdsctbl", "mmathPr", "bkmkstart", "bkmkend"
        };

        /// <summary>Reads rtf; each picture is handed to addImage, which gives the character that stands for it.</summary>
        public static RtfContent Parse(string rtf, Func<byte[], char> addImage)
        {
            RtfContent content = new RtfContent();
            Encoding ansi = Encoding.GetEncoding(1252);
            Stack<State> stack = new Stack<State>();
            State state = new State { Target = Target.Body };
            int skipChars = 0;
            int i = 0;
            while (i < rtf.Length)
            {
                char c = rtf[i++];
                if (c == '{')
                {
                    stack.Push(state);
                    state = state.Copy();
                    continue;
                }
                if (c == '}')
                {
                    State closed = state;
                    state = stack.Count > 0 ? stack.Pop() : state;
                    // Only JPEG and PNG pictures become images. Metafile and bitmap pictures are
                    // read but dropped when their group closes, whereas TX Text Control also loads
                    // metafile images from RTF.
                    if (closed.Target == Target.Picture && state.Target != Target.Picture && closed.Hex != null
                        && (closed.Blip == "jpegblip" || closed.Blip == "pngblip"))
                    {
                        Append(content, state, addImage(HexToBytes(closed.Hex.ToString())));
                    }
                    continue;
                }
                if (c == '\\' && i < rtf.Length)
                {
                    char next = rtf[i];
                    if (!char.IsLetter(next))
                    {
                        i++;
                        switch (next)
                        {
                            case '\'':
                                if (i + 2 <= rtf.Length && skipChars == 0)
                                {
                                    byte b = byte.Parse(rtf.Substring(i, 2), NumberStyles.HexNumber);
                                    Append(content, state, ansi.GetString(new[] { b })[0]);
                                }
                                else if (skipChars > 0)
                                {
                                    skipChars--;
                                }
                                i += 2;
                                break;
                            case '*':
                                state.Target = Target.Skip;
                                break;
                            case '~':
                                Append(content, state, '\u00a0');
                                break;
                            case '_':
                                Append(content, state, '-');
                                break;
                            case '\r':
                            case '\n':
                                Append(content, state, '\n');
                                break;
                            case '\\':
                            case '{':
                            case '}':
                                Append(content, state, next);
                                break;
                        }
                        continue;
                    }
                    int start = i;
                    while (i < rtf.Length && char.IsLetter(rtf[i]))
                    {
                        i++;
                    }
                    string word = rtf.Substring(start, i - start);
                    int numberStart = i;
                    if (i < rtf.Length && (rtf[i] == '-' || char.IsDigit(rtf[i])))
                    {
                        i++;
                        while (i < rtf.Length && char.IsDigit(rtf[i]))
                        {
                            i++;
                        }
                    }
                    bool hasNumber = i > numberStart;
                    int number = hasNumber ? int.Parse(rtf.Substring(numberStart, i - numberStart), CultureInfo.InvariantCulture) : 0;
                    if (i < rtf.Length && rtf[i] == ' ')
                    {
                        i++;
                    }
                    if (word == "shppict" && stack.Count > 0)
                    {
                        // The picture in its newer form is kept; the older one in nonshppict is skipped.
                        state.Target = stack.Peek().Target;
                        continue;
                    }
                    skipChars = ControlWord(content, state, word, number, skipChars);
                    continue;
                }
                if (c == '\r' || c == '\n')
                {
                    continue;
                }
                if (state.Target == Target.Picture)
                {
                    if (Uri.IsHexDigit(c))
                    {
                        (state.Hex ?? (state.Hex = new StringBuilder())).Append(c);
                    }
                    continue;
                }
                if (skipChars > 0)
                {
                    skipChars--;
                    continue;
                }
                Append(content, state, c);
            }
            return content;
        }

        private static int ControlWord(RtfContent content, State state, string word, int number, int skipChars)
        {
            switch (word)
            {
                case "par":
                case "line":
                case "sect":
                    Append(content, state, '\n');
                    break;
                case "tab":
                case "cell":
                    Append(content, state, '\t');
                    break;
                // A table row becomes one line of tab-separated cell texts, with the tab after the
                // last cell removed. TX Text Control, by contrast, loads such rows as a real table
                // with its own cells.
                case "row":
                    StringBuilder target = Text(content, state);
                    if (target != null && target.Length > 0 && target[target.Length - 1] == '\t')
                    {
                        target.Length--;
                    }
                    Append(content, state, '\n');
                    break;
                case "page":
                    Append(content, state, '\f');
                    break;
                case "u":
                    Append(content, state, (char)(number < 0 ? number + 65536 : number));
                    return state.UnicodeSkip;
                case "uc":
                    state.UnicodeSkip = number;
                    break;
                case "emdash": Append(content, state, '\u2014'); break;
                case "endash": Append(content, state, '\u2013'); break;
                case "bullet": Append(content, state, '\u2022'); break;
                case "lquote": Append(content, state, '\u2018'); break;
                case "rquote": Append(content, state, '\u2019'); break;
                case "ldblquote": Append(content, state, '\u201c'); break;
                case "rdblquote": Append(content, state, '\u201d'); break;
                case "header":
                case "headerr":
                    state.Target = content.Header.Length == 0 ? Target.Header : Target.Skip;
                    break;
                case "footer":
                case "footerr":
                    state.Target = content.Footer.Length == 0 ? Target.Footer : Target.Skip;
                    break;
                // Left-page and first-page headers and footers are skipped, so at most one header
                // and one footer survive. TX Text Control also keeps a separate first-page header
                // and footer.
                case "headerl":
                case "headerf":
                case "footerl":
                case "footerf":
                    state.Target = Target.Skip;
                    break;
                case "pict":
                    state.Target = state.Target == Target.Skip ? Target.Skip : Target.Picture;
                    break;
                case "jpegblip":
                case "pngblip":
                case "emfblip":
                case "wmetafile":
                case "dibitmap":
                case "wbitmap":
                    state.Blip = word;
                    break;
                case "paperw": content.PaperWidth = number; break;
                case "paperh": content.PaperHeight = number; break;
                case "margl": content.MarginLeft = number; break;
                case "margr": content.MarginRight = number; break;
                case "margt": content.MarginTop = number; break;
                case "margb": content.MarginBottom = number; break;
                default:
                    if (SkippedGroups.Contains(word))
                    {
                        state.Target = Target.Skip;
                    }
                    break;
            }
            return skipChars;
        }

        private static StringBuilder Text(RtfContent content, State state)
        {
            switch (state.Target)
            {
                case Target.Body: return content.Body;
                case Target.Header: return content.Header;
                case Target.Footer: return content.Footer;
                default: return null;
            }
        }

        private static void Append(RtfContent content, State state, char c)
        {
            Text(content, state)?.Append(c);
        }

        private static byte[] HexToBytes(string hex)
        {
            byte[] bytes = new byte[hex.Length / 2];
            for (int i = 0; i < bytes.Length; i++)
            {
                bytes[i] = byte.Parse(hex.Substring(2 * i, 2), NumberStyles.HexNumber);
            }
            return bytes;
        }
    }
}
