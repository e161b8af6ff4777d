// SQL Server stand-in: the T-SQL tokenizer used by the translator (words, [bracketed] and "quoted"
// names, N'strings', numbers, 0x binaries, @variables, #temp names, operators; comments dropped).
using System.Text;

namespace SqlServerStandIn;

/// <summary>
/// Splits T-SQL text into tokens and appends an End token. Unlike SQL Server, an unclosed string,
/// [name] or "name" just runs to the end of the text instead of raising an error. "Double-quoted"
/// text is always read as a name, whatever QUOTED_IDENTIFIER is set to.
/// </summary>
enum TK { Word, QName, Str, Num, Bin, Var, Op, LP, RP, Comma, Dot, Semi, End }

sealed class Tok
{
    public TK K;
    public string Text;      // raw text
    public string V;         // identifier name without brackets, string content, variable name (with @)
    public int Pos, EndPos;  // position in the source text
    public bool Ws;          // whitespace (or a comment) before it
    public bool Ident => K == TK.Word || K == TK.QName;
    public bool Is(string w) => K == TK.Word && string.Equals(V, w, StringComparison.OrdinalIgnoreCase);
    public bool IsOp(string o) => K == TK.Op && Text == o;
    public override string ToString() => Text;
}

static class Lexer
{
    public static List<Tok> Lex(string s)
    {
        var r = new List<Tok>();
        int i = 0, n = s.Length;
        bool ws = false;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c) || c == '\0') { i++; ws = true; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; ws = true; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*')
            {
                int depth = 0;
                while (i < n)
                {
                    if (s[i] == '/' && i + 1 < n && s[i + 1] == '*') { depth++; i += 2; }
                    else if (s[i] == '*' && i + 1 < n && s[i + 1] == '/') { depth--; i += 2; if (depth == 0) break; }
                    else i++;
                }
                ws = true; continue;
            }
            var t = new Tok { Pos = i, Ws = ws };
            ws = false;
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'')
            {
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == '\'') { if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; }
                    sb.Append(s[i]); i++;
                }
                t.K = TK.Str; t.V = sb.ToString();
            }
            else if (c == '[')
            {
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == ']') { if (i + 1 < n && s[i + 1] == ']') { sb.Append(']'); i += 2; continue; } i++; break; }
                    sb.Append(s[i]); i++;
                }
                t.K = TK.QName; t.V = sb.ToString();
            }
            else if (c == '"')
            {
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == '"') { if (i + 1 < n && s[i + 1] == '"') { sb.Append('"'); i += 2; continue; } i++; break; }
                    sb.Append(s[i]); i++;
                }
                t.K = TK.QName; t.V = sb.ToString();
            }
            else if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X'))
            {
                int st = i; i += 2;
                while (i < n && Uri.IsHexDigit(s[i])) i++;
                t.K = TK.Bin; t.V = s.Substring(st + 2, i - st - 2);
            }
            else if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int st = i;
                while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '-' || s[i + 1] == '+') && i + 2 < n && char.IsDigit(s[i + 2]))))
                {
                    i += 2;
                    while (i < n && char.IsDigit(s[i])) i++;
                }
                t.K = TK.Num; t.V = s.Substring(st, i - st);
            }
            else if (c == '@')
            {
                int st = i; i++;
                if (i < n && s[i] == '@') i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$' || s[i] == '@')) i++;
                t.K = TK.Var; t.V = s.Substring(st, i - st);
            }
            else if (char.IsLetter(c) || c == '_' || c == '#')
            {
                int st = i; i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$' || s[i] == '@')) i++;
                t.K = TK.Word; t.V = s.Substring(st, i - st);
            }
            else if (c == '(') { t.K = TK.LP; i++; }
            else if (c == ')') { t.K = TK.RP; i++; }
            else if (c == ',') { t.K = TK.Comma; i++; }
            else if (c == '.') { t.K = TK.Dot; i++; }
            else if (c == ';') { t.K = TK.Semi; i++; }
            else
            {
                string two = i + 1 < n ? s.Substring(i, 2) : "";
                if (two is "<>" or "!=" or "<=" or ">=" or "!<" or "!>" or "+=" or "-=" or "*=" or "/=" or "||") { t.K = TK.Op; i += 2; }
                else { t.K = TK.Op; i++; }
                t.V = s.Substring(t.Pos, i - t.Pos);
            }
            t.EndPos = i;
            t.Text = s.Substring(t.Pos, i - t.Pos);
            if (t.V == null) t.V = t.Text;
            r.Add(t);
        }
        r.Add(new Tok { K = TK.End, Text = "", V = "", Pos = n, EndPos = n, Ws = true });
        return r;
    }
}
