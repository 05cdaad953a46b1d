// Stand-in for QuaroLix.Clients.Commons, the client's helpers that cannot be had: conversions that
// take empty values, the pinyin initials of Chinese text, and new ids from the IdCenter table.
using System;
using System.Text;
using QuaroLix.Servers;

namespace QuaroLix.Clients.Commons
{
    public static class Common
    {
        /// <summary>
        /// First GB2312 code of each pinyin initial among the common characters (B0A1 to D7F9).
        /// </summary>
        static readonly int[] SpellStarts = { 0xB0A1, 0xB0C5, 0xB2C1, 0xB4EE, 0xB6EA, 0xB7A2, 0xB8C1, 0xB9FE, 0xBBF7, 0xBFA6, 0xC0AC, 0xC2E8, 0xC4C3, 0xC5B6, 0xC5BE, 0xC6DA, 0xC8BB, 0xC8F6, 0xCBFA, 0xCDDA, 0xCEF4, 0xD1B9, 0xD4D1 };
        const string SpellLetters = "ABCDEFGHJKLMNOPQRSTWXYZ";

        /// <summary>
        /// The whole number in the value; 0 for null, DBNull, text that is no number and false.
        /// </summary>
        public static int ToInt(this object value)
        {
            decimal d;
            if (value is bool) return (bool)value ? 1 : 0;
            return decimal.TryParse(Convert.ToString(value), out d) ? (int)d : 0;
        }

        /// <summary>
        /// The date in the value; DateTime.MinValue when there is none.
        /// </summary>
        public static DateTime ToDatetime(this object value)
        {
            DateTime d;
            if (value is DateTime) return (DateTime)value;
            return DateTime.TryParse(Convert.ToString(value), out d) ? d : DateTime.MinValue;
        }

        /// <summary>
        /// True for true and for a number other than 0.
        /// </summary>
        public static bool ToBoolean(object value)
        {
            bool b;
            return bool.TryParse(Convert.ToString(value), out b) ? b : ToInt(value) != 0;
        }

        /// <summary>
        /// The pinyin initials of the Chinese characters, with letters and digits kept in capitals.
        /// For example 阑尾炎 gives LWY.
        /// </summary>
        public static string ToChineseSpell(string text)
        {
            Encoding gb2312 = Encoding.GetEncoding("gb2312");
            StringBuilder spell = new StringBuilder();
            foreach (char c in text)
            {
                byte[] b = gb2312.GetBytes(c.ToString());
                int code = b.Length == 2 ? b[0] * 256 + b[1] : 0;
                if (code >= SpellStarts[0] && code <= 0xD7F9)
                    spell.Append(SpellLetters[Array.FindLastIndex(SpellStarts, s => s <= code)]);
                else if (code == 0 && char.IsLetterOrDigit(c))
                    spell.Append(char.ToUpperInvariant(c));
            }
            return spell.ToString();
        }
    }

    public static class IdCenter
    {
        /// <summary>
        /// A new id for a row of that table: each call counts the table's row in IdCenter up by one.
        /// </summary>
        public static int GetIdWithTableName(string tableName)
        {
            using (PathDb db = new PathDb())
                return Common.ToInt(db.Command("INSERT OR IGNORE INTO IdCenter (cTableName, iMaxId) VALUES (@p0, 0);"
                    + " UPDATE IdCenter SET iMaxId = iMaxId + 1 WHERE cTableName = @p0;"
                    + " SELECT iMaxId FROM IdCenter WHERE cTableName = @p0", tableName).ExecuteScalar());
        }
    }
}
