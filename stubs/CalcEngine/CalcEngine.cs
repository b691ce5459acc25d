// Stands in for the CalcEngine library (Excel-style formula parser and evaluator): a working evaluator.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace CalcEngine
{
    /// <summary>
    /// Parses and evaluates Excel-style formulas: numbers, "text" (or 'text'), TRUE/FALSE, the operators
    /// = &lt;&gt; &lt; &gt; &lt;= &gt;= &amp; + - * / ^ % and the common logical, math and text functions.
    /// A leading "=" is ignored. Numbers evaluate to double.
    /// </summary>
    public class CalcEngine
    {
        private delegate object Fn(List<Expression> a);
        private readonly Dictionary<string, Tuple<int, int, Fn>> fns = new Dictionary<string, Tuple<int, int, Fn>>(StringComparer.OrdinalIgnoreCase);
        private string expr;
        private int pos;

        public CalcEngine()
        {
            Variables = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            Register();
        }

        /// <summary>Named values that formulas may use by name.</summary>
        public Dictionary<string, object> Variables { get; private set; }

        public Expression Parse(string expression)
        {
            expr = expression ?? "";
            pos = 0;
            SkipBlanks();
            if (pos < expr.Length && expr[pos] == '=') pos++;
            var x = ParseCompare();
            SkipBlanks();
            if (pos < expr.Length) throw new FormatException("Syntax error at position " + pos + ": " + expr);
            return x;
        }

        public object Evaluate(string expression) { return Parse(expression).Evaluate(); }

        // ---- parser ----
        private void SkipBlanks() { while (pos < expr.Length && char.IsWhiteSpace(expr[pos])) pos++; }

        private bool Take(string op)
        {
            SkipBlanks();
            if (string.CompareOrdinal(expr, pos, op, 0, op.Length) != 0) return false;
            pos += op.Length;
            return true;
        }

        private Expression ParseCompare()
        {
            var x = ParseAddSub();
            while (true)
            {
                string op = Take("<>") ? "<>" : Take("<=") ? "<=" : Take(">=") ? ">=" : Take("=") ? "=" : Take("<") ? "<" : Take(">") ? ">" : null;
                if (op == null) return x;
                var l = x; var r = ParseAddSub();
                x = new Expression(() => { int c = Compare(l.Evaluate(), r.Evaluate());
                    switch (op) { case "=": return c == 0; case "<>": return c != 0; case "<": return c < 0; case ">": return c > 0; case "<=": return c <= 0; default: return c >= 0; } });
            }
        }

        private Expression ParseAddSub()
        {
            var x = ParseMulDiv();
            while (true)
            {
                var l = x;
                if (Take("&")) { var r = ParseMulDiv(); x = new Expression(() => Text(l.Evaluate()) + Text(r.Evaluate())); }
                else if (Take("+")) { var r = ParseMulDiv(); x = new Expression(() => Num(l.Evaluate()) + Num(r.Evaluate())); }
                else if (Take("-")) { var r = ParseMulDiv(); x = new Expression(() => Num(l.Evaluate()) - Num(r.Evaluate())); }
                else return x;
            }
        }

        private Expression ParseMulDiv()
        {
            var x = ParsePower();
            while (true)
            {
                var l = x;
                if (Take("*")) { var r = ParsePower(); x = new Expression(() => Num(l.Evaluate()) * Num(r.Evaluate())); }
                else if (Take("/")) { var r = ParsePower(); x = new Expression(() => Div(Num(l.Evaluate()), Num(r.Evaluate()))); }
                else return x;
            }
        }

        private Expression ParsePower()
        {
            var x = ParseUnary();
            while (Take("^")) { var l = x; var r = ParseUnary(); x = new Expression(() => Math.Pow(Num(l.Evaluate()), Num(r.Evaluate()))); }
            return x;
        }

        private Expression ParseUnary()
        {
            if (Take("-")) { var a = ParseUnary(); return new Expression(() => -Num(a.Evaluate())); }
            if (Take("+")) return ParseUnary();
            var x = ParseAtom();
            while (Take("%")) { var a = x; x = new Expression(() => Num(a.Evaluate()) / 100.0); }
            return x;
        }

        private Expression ParseAtom()
        {
            SkipBlanks();
            if (pos >= expr.Length) throw new FormatException("Unexpected end of expression: " + expr);
            char c = expr[pos];
            if (c == '(')
            {
                pos++;
                var x = ParseCompare();
                if (!Take(")")) throw new FormatException("Unbalanced parenthesis: " + expr);
                return x;
            }
            if (c == '"' || c == '\'')
            {
                var sb = new StringBuilder();
                pos++;
                while (true)
                {
                    if (pos >= expr.Length) throw new FormatException("Can't find final quote: " + expr);
                    if (expr[pos] == c)
                    {
                        if (pos + 1 < expr.Length && expr[pos + 1] == c) { sb.Append(c); pos += 2; continue; }
                        pos++;
                        break;
                    }
                    sb.Append(expr[pos++]);
                }
                string s = sb.ToString();
                return new Expression(() => s);
            }
            if (char.IsDigit(c) || c == '.')
            {
                int start = pos;
                while (pos < expr.Length && (char.IsDigit(expr[pos]) || expr[pos] == '.')) pos++;
                if (pos < expr.Length && (expr[pos] == 'e' || expr[pos] == 'E'))
                {
                    int p = pos + 1;
                    if (p < expr.Length && (expr[p] == '+' || expr[p] == '-')) p++;
                    if (p < expr.Length && char.IsDigit(expr[p])) { pos = p; while (pos < expr.Length && char.IsDigit(expr[pos])) pos++; }
                }
                double d = double.Parse(expr.Substring(start, pos - start), NumberStyles.Float, CultureInfo.InvariantCulture);
                return new Expression(() => d);
            }
            if (char.IsLetter(c) || c == '_')
            {
                int start = pos;
                while (pos < expr.Length && (char.IsLetterOrDigit(expr[pos]) || expr[pos] == '_' || expr[pos] == '.')) pos++;
                string id = expr.Substring(start, pos - start);
                SkipBlanks();
                if (pos < expr.Length && expr[pos] == '(')
                {
                    pos++;
                    Tuple<int, int, Fn> f;
                    if (!fns.TryGetValue(id, out f)) throw new FormatException("Unknown function: " + id);
                    var args = new List<Expression>();
                    if (!Take(")"))
                    {
                        do args.Add(ParseCompare()); while (Take(","));
                        if (!Take(")")) throw new FormatException("Syntax error: expected ')' in " + expr);
                    }
                    if (args.Count < f.Item1 || (f.Item2 >= 0 && args.Count > f.Item2))
                        throw new FormatException("Wrong number of parameters for function " + id);
                    return new Expression(() => f.Item3(args));
                }
                if (string.Equals(id, "TRUE", StringComparison.OrdinalIgnoreCase)) return new Expression(() => true);
                if (string.Equals(id, "FALSE", StringComparison.OrdinalIgnoreCase)) return new Expression(() => false);
                // A dotted name is looked up only as a whole key in Variables, with no binding to
                // an object's properties, unlike the library, which can resolve such names against
                // its DataContext.
                if (Variables.ContainsKey(id)) return new Expression(() => Variables[id]);
                throw new FormatException("Identifier not recognised: " + id);
            }
            throw new FormatException("Syntax error at position " + pos + ": " + expr);
        }

        // ---- values ----
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        internal static double Num(object v)
        {
            if (v == null) return 0;
            if (v is double) return (double)v;
            if (v is bool) return (bool)v ? 1 : 0;
            if (v is DateTime) return ((DateTime)v).ToOADate();
            var s = v as string;
            if (s != null)
            {
                if (s.Trim().Length == 0) return 0;
                double d;
                if (double.TryParse(s, NumberStyles.Any, Inv, out d)) return d;
                throw new InvalidCastException("Can't convert \"" + s + "\" to a number.");
            }
            return Convert.ToDouble(v, Inv);
        }

        internal static string Text(object v)
        {
            if (v == null) return "";
            if (v is bool) return (bool)v ? "TRUE" : "FALSE";
            if (v is double) return ((double)v).ToString("G15", Inv);
            return Convert.ToString(v, Inv);
        }

        internal static bool Bool(object v)
        {
            if (v is bool) return (bool)v;
            var s = v as string;
            if (s != null)
            {
                if (string.Equals(s, "TRUE", StringComparison.OrdinalIgnoreCase)) return true;
                if (string.Equals(s, "FALSE", StringComparison.OrdinalIgnoreCase)) return false;
            }
            return Num(v) != 0;
        }

        private static bool IsNum(object v) { double d; return !(v is string) || double.TryParse((string)v, NumberStyles.Any, Inv, out d); }

        private static int Compare(object a, object b)
        {
            bool sa = a is string, sb = b is string;
            if ((sa && sb) || ((sa || sb) && !(IsNum(a) && IsNum(b))))
                return string.Compare(Text(a), Text(b), StringComparison.OrdinalIgnoreCase);
            return Num(a).CompareTo(Num(b));
        }

        private static double Div(double a, double b)
        {
            if (b == 0) throw new DivideByZeroException("Division by zero (#DIV/0!).");
            return a / b;
        }

        // ---- functions ----
        private void Add(string name, int min, int max, Fn fn) { fns[name] = Tuple.Create(min, max, fn); }

        private static IEnumerable<double> Nums(List<Expression> a) { return a.Select(x => Num(x.Evaluate())); }
        private static string S(List<Expression> a, int i) { return Text(a[i].Evaluate()); }
        private static double N(List<Expression> a, int i) { return Num(a[i].Evaluate()); }

        private static double RoundTo(double v, double digits, int mode)
        {
            double f = Math.Pow(10, digits), x = v * f;
            x = mode == 0 ? Math.Round(x, MidpointRounding.AwayFromZero) : mode > 0 ? Math.Sign(x) * Math.Ceiling(Math.Abs(x)) : Math.Truncate(x);
            return x / f;
        }

        private void Register()
        {
            // logical
            Add("IF", 2, 3, a => Bool(a[0].Evaluate()) ? a[1].Evaluate() : (a.Count > 2 ? a[2].Evaluate() : (object)false));
            Add("AND", 1, -1, a => a.All(x => Bool(x.Evaluate())));
            Add("OR", 1, -1, a => a.Any(x => Bool(x.Evaluate())));
            Add("NOT", 1, 1, a => !Bool(a[0].Evaluate()));
            Add("TRUE", 0, 0, a => true);
            Add("FALSE", 0, 0, a => false);
            Add("ISBLANK", 1, 1, a => Text(a[0].Evaluate()).Length == 0);
            Add("ISNUMBER", 1, 1, a => a[0].Evaluate() is double);
            // math and statistics
            Add("ABS", 1, 1, a => Math.Abs(N(a, 0)));
            Add("INT", 1, 1, a => Math.Floor(N(a, 0)));
            Add("ROUND", 2, 2, a => RoundTo(N(a, 0), N(a, 1), 0));
            Add("ROUNDUP", 2, 2, a => RoundTo(N(a, 0), N(a, 1), 1));
            Add("ROUNDDOWN", 2, 2, a => RoundTo(N(a, 0), N(a, 1), -1));
            Add("TRUNC", 1, 2, a => RoundTo(N(a, 0), a.Count > 1 ? N(a, 1) : 0, -1));
            Add("MOD", 2, 2, a => { double n = N(a, 0), d = N(a, 1); return n - d * Math.Floor(Div(n, d)); });
            Add("POWER", 2, 2, a => Math.Pow(N(a, 0), N(a, 1)));
            Add("SQRT", 1, 1, a => Math.Sqrt(N(a, 0)));
            Add("SIGN", 1, 1, a => (double)Math.Sign(N(a, 0)));
            Add("PI", 0, 0, a => Math.PI);
            Add("SUM", 1, -1, a => Nums(a).Sum());
            Add("MIN", 1, -1, a => Nums(a).Min());
            Add("MAX", 1, -1, a => Nums(a).Max());
            Add("AVERAGE", 1, -1, a => Nums(a).Average());
            // text
            Add("LEN", 1, 1, a => (double)S(a, 0).Length);
            Add("LEFT", 1, 2, a => { var s = S(a, 0); int n = a.Count > 1 ? (int)N(a, 1) : 1; return s.Substring(0, Math.Min(Math.Max(n, 0), s.Length)); });
            Add("RIGHT", 1, 2, a => { var s = S(a, 0); int n = Math.Min(Math.Max(a.Count > 1 ? (int)N(a, 1) : 1, 0), s.Length); return s.Substring(s.Length - n); });
            Add("MID", 3, 3, a => { var s = S(a, 0); int st = Math.Max((int)N(a, 1) - 1, 0), n = Math.Max((int)N(a, 2), 0); return st >= s.Length ? "" : s.Substring(st, Math.Min(n, s.Length - st)); });
            Add("UPPER", 1, 1, a => S(a, 0).ToUpperInvariant());
            Add("LOWER", 1, 1, a => S(a, 0).ToLowerInvariant());
            Add("PROPER", 1, 1, a => CultureInfo.InvariantCulture.TextInfo.ToTitleCase(S(a, 0).ToLowerInvariant()));
            Add("TRIM", 1, 1, a => string.Join(" ", S(a, 0).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)));
            Add("CONCATENATE", 1, -1, a => string.Concat(a.Select(x => Text(x.Evaluate()))));
            Add("SUBSTITUTE", 3, 3, a => S(a, 1).Length == 0 ? S(a, 0) : S(a, 0).Replace(S(a, 1), S(a, 2)));
            Add("REPLACE", 4, 4, a => { var s = S(a, 0); int st = Math.Min(Math.Max((int)N(a, 1) - 1, 0), s.Length); int n = Math.Min(Math.Max((int)N(a, 2), 0), s.Length - st); return s.Remove(st, n).Insert(st, S(a, 3)); });
            Add("FIND", 2, 3, a => Found(S(a, 1).IndexOf(S(a, 0), Start(a), StringComparison.Ordinal)));
            Add("SEARCH", 2, 3, a => Found(S(a, 1).IndexOf(S(a, 0), Start(a), StringComparison.OrdinalIgnoreCase)));
            Add("REPT", 2, 2, a => string.Concat(Enumerable.Repeat(S(a, 0), Math.Max((int)N(a, 1), 0))));
            Add("EXACT", 2, 2, a => S(a, 0) == S(a, 1));
            Add("VALUE", 1, 1, a => N(a, 0));
            Add("TEXT", 2, 2, a => { var v = a[0].Evaluate(); return v is string ? (string)v : Num(v).ToString(S(a, 1), Inv); });
            Add("CHAR", 1, 1, a => ((char)(int)N(a, 0)).ToString());
            Add("CODE", 1, 1, a => { var s = S(a, 0); if (s.Length == 0) throw new ArgumentException("CODE of empty text"); return (double)s[0]; });
            // dates
            Add("TODAY", 0, 0, a => DateTime.Today);
            Add("NOW", 0, 0, a => DateTime.Now);
        }

        private static int Start(List<Expression> a) { return a.Count > 2 ? Math.Max((int)N(a, 2) - 1, 0) : 0; }

        private static object Found(int index)
        {
            if (index < 0) throw new ArgumentException("Text not found (#VALUE!).");
            return (double)(index + 1);
        }
    }

    /// <summary>A parsed formula; Evaluate computes its value each time it is called.</summary>
    public class Expression
    {
        private readonly Func<object> eval;
        internal Expression(Func<object> eval) { this.eval = eval; }
        public virtual object Evaluate() { return eval(); }
    }
}
