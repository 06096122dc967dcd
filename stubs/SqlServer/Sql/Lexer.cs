// Stands in for Microsoft SQL Server (not available on this machine): tokenizer for the T-SQL text clients send.
using System.Globalization;
using System.Text;

namespace SqlServerStandIn.Sql;

public enum Tk { Ident, Number, String, Binary, Variable, Op, End }

public sealed class Token
{
    public Tk Kind;
    public string Text;      // identifier name (unquoted), literal text, operator
    public bool Quoted;      // [bracketed] or "quoted" identifier: never a keyword
    public bool Unicode;     // N'...' literal
    public int Pos, EndPos;
    public override string ToString() => Kind + ":" + Text;

    public bool Is(string word) => Kind == Tk.Ident && !Quoted && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase);
    public bool IsOp(string op) => Kind == Tk.Op && Text == op;
}

public sealed class SqlSyntaxException : Exception
{
    public SqlSyntaxException(string message) : base(message) { }
}

public static class Lexer
{
    public static List<Token> Tokenize(string s)
    {
        var list = new List<Token>();
        int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-')
            {
                while (i < n && s[i] != '\n') i++;
                continue;
            }
            if (c == '/' && i + 1 < n && s[i + 1] == '*')
            {
                int depth = 0;
                while (i < n)
                {
                    if (s[i] == '/' && i + 1 < n && s[i + 1] == '*') { depth++; i += 2; continue; }
                    if (s[i] == '*' && i + 1 < n && s[i + 1] == '/') { depth--; i += 2; if (depth == 0) break; continue; }
                    i++;
                }
                continue;
            }
            int start = i;
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'')
            {
                i++;
                var t = ReadString(s, ref i);
                list.Add(new Token { Kind = Tk.String, Text = t, Unicode = true, Pos = start, EndPos = i });
                continue;
            }
            if (c == '\'')
            {
                var t = ReadString(s, ref i);
                list.Add(new Token { Kind = Tk.String, Text = t, Pos = start, EndPos = i });
                continue;
            }
            if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X'))
            {
                i += 2;
                while (i < n && Uri.IsHexDigit(s[i])) i++;
                list.Add(new Token { Kind = Tk.Binary, Text = s.Substring(start + 2, i - start - 2), Pos = start, EndPos = i });
                continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                while (i < n && char.IsDigit(s[i])) i++;
                if (i < n && s[i] == '.') { i++; while (i < n && char.IsDigit(s[i])) i++; }
                if (i < n && (s[i] == 'e' || s[i] == 'E'))
                {
                    int j = i + 1;
                    if (j < n && (s[j] == '+' || s[j] == '-')) j++;
                    if (j < n && char.IsDigit(s[j])) { i = j; while (i < n && char.IsDigit(s[i])) i++; }
                }
                list.Add(new Token { Kind = Tk.Number, Text = s.Substring(start, i - start), Pos = start, EndPos = i });
                continue;
            }
            if (c == '[')
            {
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == ']') { if (i + 1 < n && s[i + 1] == ']') { sb.Append(']'); i += 2; continue; } i++; break; }
                    sb.Append(s[i++]);
                }
                list.Add(new Token { Kind = Tk.Ident, Text = sb.ToString(), Quoted = true, Pos = start, EndPos = i });
                continue;
            }
            if (c == '"')
            {
                var sb = new StringBuilder();
                i++;
                while (i < n)
                {
                    if (s[i] == '"') { if (i + 1 < n && s[i + 1] == '"') { sb.Append('"'); i += 2; continue; } i++; break; }
                    sb.Append(s[i++]);
                }
                list.Add(new Token { Kind = Tk.Ident, Text = sb.ToString(), Quoted = true, Pos = start, EndPos = i });
                continue;
            }
            if (c == '@')
            {
                i++;
                if (i < n && s[i] == '@') i++;
                while (i < n && IsIdentChar(s[i])) i++;
                list.Add(new Token { Kind = Tk.Variable, Text = s.Substring(start, i - start), Pos = start, EndPos = i });
                continue;
            }
            if (IsIdentStart(c))
            {
                while (i < n && IsIdentChar(s[i])) i++;
                list.Add(new Token { Kind = Tk.Ident, Text = s.Substring(start, i - start), Pos = start, EndPos = i });
                continue;
            }
            // operators
            string op = null;
            if (i + 1 < n)
            {
                var two = s.Substring(i, 2);
                if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "+=" or "-=" or "*=" or "/=" or "::") op = two;
            }
            op ??= c.ToString();
            if ("(),.;+-*/%=<>&|^~!:".IndexOf(op[0]) < 0)
                throw new SqlSyntaxException($"Incorrect syntax near '{c}'.");
            i += op.Length;
            list.Add(new Token { Kind = Tk.Op, Text = op, Pos = start, EndPos = i });
        }
        list.Add(new Token { Kind = Tk.End, Text = "", Pos = n, EndPos = n });
        return list;
    }

    static string ReadString(string s, ref int i)
    {
        var sb = new StringBuilder();
        i++; // opening quote
        while (true)
        {
            if (i >= s.Length) throw new SqlSyntaxException("Unclosed quotation mark after the character string '" + sb + "'.");
            if (s[i] == '\'')
            {
                if (i + 1 < s.Length && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; }
                i++;
                return sb.ToString();
            }
            sb.Append(s[i++]);
        }
    }

    static bool IsIdentStart(char c) => char.IsLetter(c) || c == '_' || c == '#';
    static bool IsIdentChar(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '#' || c == '$' || c == '@';
}
