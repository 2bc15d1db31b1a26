/*
 * Reads values from the object held in the xml field by building path strings such as "/a[2]/[1]"
 * and passing them to it. It also formats and parses fixed-point numbers and writes byte buffers
 * to files. The GetValueAt family fills '%' placeholders through FormatPath, turning zero-based
 * indexes into one-based ones, then calls GetValue. GetValue returns telronex40i0.io when xml.h
 * rejects the path. The counting and search methods pass relative steps such as "[n]" and ".." to
 * that single xml object, while others first pass "/", so results depend on the order of calls.
 * SaveToFile follows the overwrite flag and reports failures as telronex40eh errors with numeric
 * codes.
 */
using System;
using nsoftware.core;

namespace nsoftware.core
{
    internal class XmlComponent : telronex40dr
    {
        /// <summary>
        /// Starts true in the constructor; when set false, SaveToFile throws code 8 instead of
        /// replacing a file that exists.
        /// </summary>
        protected internal bool overwrite;
        /// <summary>
        /// Every lookup method below passes its path strings to this one instance, so a method that
        /// passes relative steps works from whatever earlier calls passed to it.
        /// </summary>
        protected internal telronex40k xml = new telronex40k(null, new object());
        protected internal telronex40cc helper = new telronex40cc();

        public XmlComponent(Object parent, Object context) : base(parent, context)
        {
            overwrite = true;
            ls = true;
        }

        protected internal void SetBuffer(telronex40be builder, string value)
        {
            builder.m(value);
            builder.h();
        }

        public void ProcessBuffer(telronex40be builder)
        {
            // SaveToFile assigns the result of c() to a byte array, so this passes the builder's
            // bytes on to a.
            a(builder.c());
        }

        public string GetCurrentValue()
        {
            return telronex40l.c(c4());
        }

        public string GetValueAtPosition(string path, int position)
        {
            // The one-based position is lowered by one here and raised by one again in GetValueAt,
            // so position 2 on "/a" yields the path "/a[2]".
            return GetValueAt(path + "[%i]", position - 1);
        }

        public int CountMatchingChildren(string path, string name, int position)
        {
            int count = 0;
            int total = 0;
            int result;
            try
            {
                // Unlike the overload without position, this counts from the current xml state
                // without passing path to it first.
                total = xml.o();
                for (int index = 1; index <= total; index++)
                {
                    string step = "[" + index + "]";
                    xml.o(step);
                    // By De Morgan, a child is counted when either f on xml.r() or f on xml.x()
                    // returns 0.
                    if (!(this.f(xml.r(), name) != 0 && this.f(xml.x(), name) != 0))
                        count++;
                    xml.o("..");
                }
                result = count;
                return result;
            }
            catch (telronex40eh)
            {
                // Any telronex40eh during the walk discards partial counts and yields 0.
                return 0;
            }
        }

        public int CountMatchingChildren(string path, string name)
        {
            int count = 0;
            int total = 0;
            int result;
            // A path that xml.h rejects yields 0 without touching xml.
            if (!xml.h(path))
            {
                result = 0;
                return result;
            }

            xml.o(path);
            total = xml.o();
            for (int index = 1; index <= total; index++)
            {
                telronex40be step = new telronex40be();
                step.m("[");
                step.f(index);
                step.k("]");
                // If any numbered step is rejected, the whole call returns 0, even after earlier
                // children have matched.
                if (!xml.h(step.a()))
                {
                    result = 0;
                    return result;
                }
                xml.o(step.a());
                if (!(this.f(xml.r(), name) != 0 && this.f(xml.x(), name) != 0))
                    count++;
                // Passing ".." after each child lets the next "[index]" step be taken relative to
                // the parent again.
                xml.o("..");
            }
            result = count;
            return result;
        }

        /// <summary>
        /// Returns the one-based index of the occurrence-th matching child, or 0 if fewer match,
        /// occurrence is zero or less, or a telronex40eh is thrown; for example, with matches at
        /// children 2 and 5, occurrence 2 returns 5.
        /// </summary>
        public int FindMatchingChild(string path, string name, int occurrence)
        {
            int count = 0;
            int found = 0;
            int total = 0;
            int result;
            try
            {
                xml.o(path);
                total = xml.o();
                for (int index = 1; index <= total; index++)
                {
                    string step = "[" + index + "]";
                    xml.o(step);
                    if (this.f(xml.r(), name) == 0)
                        count++;
                    else
                        if (this.f(xml.x(), name) == 0)
                        count++;
                    // The check runs before ".." is passed, so on a match the loop breaks without
                    // it.
                    if (occurrence == count)
                    {
                        found = index;
                        break;
                    }
                    xml.o("..");
                }
                result = found;
                return result;
            }
            catch (telronex40eh)
            {
                return 0;
            }
        }

        /// <summary>
        /// Builds "[parentIndex]" and searches that node's children; it has no catch, so a
        /// telronex40eh from xml propagates, while a rejected parent or child step returns 0.
        /// </summary>
        public virtual int FindMatchingChild(int parentIndex, string name, int occurrence)
        {
            int count = 0;
            int found = 0;
            int total = 0;
            telronex40be step = new telronex40be();
            step.m("[");
            step.f(parentIndex);
            step.k("]");
            if (!xml.h(step.a()))
            {
                return 0;
            }

            xml.o(step.a());
            total = xml.o();
            for (int index = 1; index <= total; index++)
            {
                step.m("[");
                step.f(index);
                step.k("]");
                if (!xml.h(step.a()))
                {
                    return 0;
                }
                xml.o(step.a());
                if (!(this.f(xml.r(), name) != 0 && this.f(xml.x(), name) != 0))
                    count++;
                if (occurrence == count)
                {
                    found = index;
                    break;
                }
                xml.o("..");
            }
            return found;
        }

        /// <summary>
        /// Searches from the current xml state with no path; telronex40eh is turned into 0, and
        /// occurrence zero or less never matches.
        /// </summary>
        public int FindMatchingChild(string name, int occurrence)
        {
            int count = 0;
            int found = 0;
            int total = 0;
            int result;
            try
            {
                total = xml.o();
                for (int index = 1; index <= total; index++)
                {
                    telronex40be step = new telronex40be();
                    step.m("[");
                    step.f(index);
                    step.k("]");
                    xml.o(step.a());
                    if (!(this.f(xml.r(), name) != 0 && this.f(xml.x(), name) != 0))
                    {
                        count++;
                        if (occurrence == count)
                        {
                            found = index;
                            break;
                        }
                    }
                    xml.o("..");
                }
                result = found;
                return result;
            }
            catch (telronex40eh)
            {
                return 0;
            }
        }

        /// <summary>
        /// Passes "..", then "[index]", appends xml.y() to the caller's builder, then passes "/";
        /// the returned string is all of builder.a(), including anything the builder held before.
        /// </summary>
        public string AppendSiblingContent(string path, telronex40be builder, int index)
        {
            try
            {
                string step = "[" + index + "]";
                xml.o("..");
                xml.o(step);
                builder.k(xml.y());
                xml.o("/");
                string result = builder.a();
                return result;
            }
            catch (telronex40eh)
            {
                // On failure the builder keeps whatever was appended before the error, but the
                // caller gets "".
                return "";
            }
        }

        /// <summary>
        /// Index and childIndex are used as given here, with no +1 as in GetValueAt; the walk
        /// starts from "/" and passes "/" again at the end.
        /// </summary>
        public string AppendNodeContent(string path, telronex40be builder, int index, int childIndex)
        {
            try
            {
                xml.o("/");
                string step = "[" + index + "]";
                xml.o(step);
                step = "[" + childIndex + "]";
                xml.o(step);
                builder.k(xml.y());
                xml.o("/");
                string result = builder.a();
                return result;
            }
            catch (telronex40eh)
            {
                return "";
            }
        }

        public string GetNestedValue(string path, int index, int childIndex, string suffix)
        {
            // Both indexes are zero-based: ("/r", 0, 2, "/v") gives "/r[1]/[3]/v".
            return GetValueAt(path + "[%i]/[%i]" + suffix, index, childIndex);
        }

        public void FormatHundredths(int value, telronex40be builder)
        {
            // For 1205, value / 100 is 12 and value % 100 is 5; since 5 is below 10, a '0'
            // character is passed before it, giving the digits 12, '.', '0', 5.
            builder.g();
            builder.f(value / 100);
            builder.c('.');
            if (value % 100 < 10)
                builder.c('0');
            builder.f(value % 100);
        }

        public void FormatFixedPoint(int value, telronex40be builder)
        {
            // A value with no fractional part in its last five digits produces nothing at all, not
            // even the whole part.
            if (value % 100000 == 0)
                return;
            // The scale is 100000. For 100042 the whole part is 1 and the remainder 42 is below
            // 1000 and below 100, so two '0' characters come before 42.
            builder.f(value / 100000);
            builder.c('.');
            if (value % 100000 < 10000)
                builder.c('0');
            if (value % 100000 < 1000)
                builder.c('0');
            if (value % 100000 < 100)
                builder.c('0');
            // A fourth zero is added when the five-digit remainder is below 10.
            if (value % 100000 < 10)
                builder.c('0');
            builder.f(value % 100000);
        }

        public int ParseHundredths(telronex40be text)
        {
            telronex40be part = new telronex40be();
            int whole;
            int fraction = 0;
            // With no '.', the fraction text is "00", so the result is the whole number times 100.
            int dot = text.b('.');
            if (dot != -1)
                part.m(text.e(dot + 1));
            else
                part.m("00");
            part.a(2);
            fraction = part.b();
            // The builder is reused for the whole part, cut to the text before the dot when one
            // exists.
            part.a(text);
            if (dot != -1)
                part.a(0, dot);
            whole = part.b();
            // For a whole part of 12 and a fraction of 50, this returns 1250.
            return whole * 100 + fraction;
        }

        public string AppendContentAt(string path, telronex40be builder)
        {
            // When xml.h rejects the path, nothing is appended, yet builder.a() is still returned
            // with whatever the builder already held.
            if (xml.h(path))
            {
                xml.o(path);
                builder.k(xml.y());
                xml.o("/");
            }
            string result = builder.a();
            return result;
        }

        public string GetValueAt(string path, int index, string suffix)
        {
            // The single placeholder sits between path and suffix; index is zero-based, so ("/a",
            // 0, "/b") gives "/a[1]/b".
            return GetValueAt(path + "[%i]" + suffix, index);
        }

        public string GetChildValue(string path, int index, int childIndex, string suffix)
        {
            return GetValueAt(path + "[%i]/[%i]" + suffix, index, childIndex);
        }

        public string GetValue(string path)
        {
            // Rejected paths never reach xml.o, so xml is left as it was.
            if (!xml.h(path))
            {
                string result = telronex40i0.io;
                return result;
            }

            xml.o(path);
            string value = xml.u();
            return value;
        }

        public string GetValueAt(string path, int index)
        {
            string pattern = path;
            int[] indexes = new int[1];
            // Callers pass zero-based indexes; the path syntax uses one-based ones, so 0 becomes
            // "[1]".
            indexes[0] = index + 1;
            string fullPath = FormatPath(pattern, indexes);
            string result = GetValue(fullPath);
            return result;
        }

        public string GetValueAt(string path, int index, int childIndex)
        {
            string pattern = path;
            int[] indexes = new int[2];
            indexes[0] = index + 1;
            indexes[1] = childIndex + 1;
            string fullPath = FormatPath(pattern, indexes);
            string result = GetValue(fullPath);
            return result;
        }

        public string GetRelativeValue(string basePath, string relativePath)
        {
            nsoftware.core.j2cs.telronex40c pathBuilder = new nsoftware.core.j2cs.telronex40c();
            string result;
            // With an empty base, the path is built from "/" plus xml.r() taken after passing "/";
            // if passing "/" throws, the result is "".
            if (basePath.Length == 0)
            {
                try
                {
                    xml.o("/");
                }
                catch (telronex40eh)
                {
                    result = "";
                    return result;
                }
                pathBuilder.a("/");
                pathBuilder.a(xml.r());
            }
            else
            {
                // basePath and relativePath are joined with no separator added, so the caller
                // supplies any '/'.
                pathBuilder.a(basePath);
            }
            pathBuilder.a(relativePath);
            string fullPath = pathBuilder.a();
            string value = GetValue(fullPath);
            result = value;
            return result;
        }

        /// <summary>
        /// Converts each index to its decimal text and defers to the string overload.
        /// </summary>
        public static String FormatPath(String pattern, int[] indexes)
        {
            string[] values = new string[indexes.Length];
            for (int index = 0; index < indexes.Length; index++)
                values[index] = "" + indexes[index];
            String result = FormatPath(pattern, values);
            return result;
        }

        public static String FormatPath(String pattern, string[] values)
        {
            String result = "";
            int valueIndex = 0;
            int position = 0;
            while (position < pattern.Length)
            {
                // Each '%' consumes the character after it as well (the extra position++), so "%i"
                // is replaced as a whole; "/a[%i]/[%i]" with {3, 1} gives "/a[3]/[1]".
                if (pattern[position] == '%')
                {
                    // A '%' with no value left is dropped, and surplus values are ignored.
                    if (valueIndex < values.Length)
                        result = result + values[valueIndex];
                    position++;
                    valueIndex++;
                }
                else
                {
                    result = result + pattern[position];
                }
                position++;
            }
            return result;
        }

        public void SaveToFile(string fileName, telronex40be buffer)
        {
            byte[] data = buffer.c();
            // An empty file name or empty data returns silently, so no file is created.
            if (fileName.Length == 0 || data == null || data.Length == 0)
                return;
            nsoftware.core.j2cs.telronex40l output = null;
            telronex40eh error = null;
            bool exists = new nsoftware.core.j2cs.telronex40d(fileName).e();
            if (!overwrite && exists)
            {
                throw new telronex40eh(8, "File \"" + fileName + "\" exists and Overwrite is set to false.");
            }
            try
            {
                output = new nsoftware.core.j2cs.FileOutputStream(fileName);
            }
            catch (System.IO.IOException)
            {
                // The error code tells the cases apart: 4 when an existing file could not be
                // opened, 3 when a new one could not be created.
                if (exists)
                    error = new telronex40eh(4, "Cannot open file \"" + fileName + "\".");
                else
                    error = new telronex40eh(3, "Cannot create file \"" + fileName + "\".");
            }
            if (error == null)
            {
                try
                {
                    output.bc(data);
                }
                catch (System.IO.IOException)
                {
                    error = new telronex40eh(6, "Cannot write to file \"" + fileName + "\".");
                }
            }
            // The stream is released before any error is thrown, and a failure while releasing it
            // is ignored, so the write or open error is the one the caller sees.
            if (output != null)
            {
                try
                {
                    output.b6();
                }
                catch (System.IO.IOException)
                { }
            }
            output = null;
            if (error != null)
                throw new telronex40eh(error);
        }

        /// <summary>
        /// Hook that does nothing here; it is virtual so derived classes can override it.
        /// </summary>
        public virtual void Prepare()
        {
        }

        /// <summary>
        /// Each BitN equals 2 to the power N, for example Bit10 = 1024 and Bit32 = 4294967296; they
        /// are long because values from Bit31 upward exceed the int range.
        /// </summary>
        public static long Bit0 = 1L;
        public static long Bit1 = 2L;
        public static long Bit2 = 4L;
        public static long Bit3 = 8L;
        public static long Bit4 = 16L;
        public static long Bit5 = 32L;
        public static long Bit6 = 64L;
        public static long Bit7 = 128L;
        public static long Bit8 = 256L;
        public static long Bit9 = 512L;
        public static long Bit10 = 1024L;
        public static long Bit11 = 2048L;
        public static long Bit12 = 4096L;
        public static long Bit13 = 8192L;
        public static long Bit14 = 16384L;
        public static long Bit15 = 32768L;
        public static long Bit16 = 65536L;
        public static long Bit17 = 131072L;
        public static long Bit18 = 262144L;
        public static long Bit19 = 524288L;
        public static long Bit20 = 1048576L;
        public static long Bit21 = 2097152L;
        public static long Bit22 = 4194304L;
        public static long Bit23 = 8388608L;
        public static long Bit24 = 16777216L;
        public static long Bit25 = 33554432L;
        public static long Bit26 = 67108864L;
        public static long Bit27 = 134217728L;
        public static long Bit28 = 268435456L;
        public static long Bit29 = 536870912L;
        public static long Bit30 = 1073741824L;
        public static long Bit31 = 2147483648L;
        public static long Bit32 = 4294967296L;
        public static long Bit33 = 8589934592L;
        public static long Bit34 = 17179869184L;
        public static long Bit35 = 34359738368L;
        public static long Bit36 = 68719476736L;
        public static long Bit37 = 137438953472L;
        public static long Bit38 = 274877906944L;
        public static long Bit39 = 549755813888L;
        public static long Bit40 = 1099511627776L;
    }
}
