/*
 * Wraps .NET regular expressions: integer flags given at construction become RegexOptions, and
 * Match runs Regex.Matches over the input and passes the input and the match collection to
 * telronex40h5. The static Replace builds a pattern with flags 0, matches it, and returns the
 * input unchanged unless result.d() is true.
 */
using System.Windows.Forms;
using System.ComponentModel.Design;
using System.Text.RegularExpressions;

namespace nsoftware.core {
    internal class RegexPattern {
        public RegexPattern(string pattern) : this(pattern, 0) {
            return;
        }

        private System.Text.RegularExpressions.RegexOptions options = System.Text.RegularExpressions.RegexOptions.None;
        private string patternText = "";
        /// <summary>
        /// Flag 1 selects Singleline and suppresses flag 2, so flags 3 gives Singleline only, while
        /// 6 gives Multiline with IgnoreCase; CultureInvariant is always added.
        /// </summary>
        public RegexPattern(string pattern, int flags) {
            options = System.Text.RegularExpressions.RegexOptions.None;
            if ((flags & 1) == 1)
            {
                options |= System.Text.RegularExpressions.RegexOptions.Singleline;
            }
            else
            {
                if ((flags & 2) == 2)
                {
                    options |= System.Text.RegularExpressions.RegexOptions.Multiline;
                }
            }
            if ((flags & 4) == 4)
            {
                options |= System.Text.RegularExpressions.RegexOptions.IgnoreCase;
            }
            options |= System.Text.RegularExpressions.RegexOptions.CultureInvariant;
            patternText = pattern;
        }

        // Match method.
        public telronex40h5 Match(string input) {
            return new telronex40h5(input, System.Text.RegularExpressions.Regex.Matches(input, patternText, options));
        }
        public static string Replace(string input, string pattern, string replacement) {
            // Flags 0 means case-sensitive matching with only CultureInvariant set.
            RegexPattern regex = new RegexPattern(pattern, 0);
            telronex40h5 result = regex.Match(input);
            if (!result.d()) {
                return input;
            }
            return result.a(replacement);
        }

    }
}
