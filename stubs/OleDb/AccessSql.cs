// Part of the OleDb stand-in: turns the Access SQL the program sends into SQLite statements (date literals, DELETE *, ALTER TABLE forms SQLite lacks).
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;

namespace System.Data.OleDb
{
    internal static class AccessSql
    {
        private const string Name = @"(\[[^\]]+\]|\w+)";
        private static readonly Regex DeleteStar = new Regex(@"^\s*DELETE\s+\*\s+FROM\b", RegexOptions.IgnoreCase);
        private static readonly Regex AddConstraint = new Regex(@"^\s*ALTER\s+TABLE\s+" + Name + @"\s+ADD\s+CONSTRAINT\b", RegexOptions.IgnoreCase);
        private static readonly Regex AlterColumn = new Regex(@"^\s*ALTER\s+TABLE\s+" + Name + @"\s+ALTER\s+COLUMN\s+" + Name + @"\s+(.+?)\s*;?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex AddColumns = new Regex(@"^\s*ALTER\s+TABLE\s+" + Name + @"\s+ADD\s+(?:COLUMN\s+)?(.+?)\s*;?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);

        public static List<string> Translate(string sql)
        {
            sql = ReplaceDateLiterals(sql ?? string.Empty);
            var result = new List<string>();
            Match m;
            if (AddConstraint.IsMatch(sql))
            {
                // SQLite cannot add a constraint to an existing table, and does not enforce foreign keys by default.
            }
            else if ((m = AlterColumn.Match(sql)).Success)
            {
                // SQLite keeps no column type to change in place: copy the values into a new column of the new type.
                string table = m.Groups[1].Value, column = m.Groups[2].Value.Trim('[', ']'), type = m.Groups[3].Value;
                // Access changes a column's type in place. This rewrite instead adds a new column
                // at the end, copies the values, drops the old column and renames the new one, so
                // the column afterwards sits last in the table and SELECT * returns it there.
                string temp = "[" + column + "__altered]";
                result.Add("ALTER TABLE " + table + " ADD COLUMN " + temp + " " + type);
                result.Add("UPDATE " + table + " SET " + temp + " = [" + column + "]");
                result.Add("ALTER TABLE " + table + " DROP COLUMN [" + column + "]");
                result.Add("ALTER TABLE " + table + " RENAME COLUMN " + temp + " TO [" + column + "]");
            }
            else if ((m = AddColumns.Match(sql)).Success)
            {
                // Access adds several columns in one statement, SQLite one per statement.
                foreach (var column in SplitTopLevel(m.Groups[2].Value))
                    result.Add("ALTER TABLE " + m.Groups[1].Value + " ADD COLUMN " + column);
            }
            else
            {
                result.Add(DeleteStar.Replace(sql, "DELETE FROM"));
            }
            return result;
        }

        /// <summary>#2020-01-31 10:00:00# and #01/31/2020# become '2020-01-31 10:00:00'; quoted text and [names] are left alone.</summary>
        private static string ReplaceDateLiterals(string sql)
        {
            if (sql.IndexOf('#') < 0) return sql;
            var sb = new StringBuilder();
            for (int i = 0; i < sql.Length; i++)
            {
                char c = sql[i];
                if (c == '\'' || c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : c;
                    int end = sql.IndexOf(close, i + 1);
                    if (end < 0) end = sql.Length - 1;
                    sb.Append(sql, i, end - i + 1);
                    i = end;
                }
                else if (c == '#' && sql.IndexOf('#', i + 1) > i)
                {
                    int end = sql.IndexOf('#', i + 1);
                    DateTime date;
                    string text = sql.Substring(i + 1, end - i - 1);
                    if (DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, out date))
                    {
                        sb.Append('\'').Append(date.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)).Append('\'');
                        i = end;
                    }
                    else sb.Append(c);
                }
                else sb.Append(c);
            }
            return sb.ToString();
        }

        private static IEnumerable<string> SplitTopLevel(string list)
        {
            int depth = 0, start = 0;
            for (int i = 0; i < list.Length; i++)
            {
                if (list[i] == '(') depth++;
                else if (list[i] == ')') depth--;
                else if (list[i] == ',' && depth == 0)
                {
                    yield return list.Substring(start, i - start).Trim();
                    start = i + 1;
                }
            }
            yield return list.Substring(start).Trim();
        }
    }
}
