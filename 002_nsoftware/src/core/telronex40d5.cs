/*
 * Holds thirteen telronex40be entries, each with one parameterless method returning the entry's
 * a() and one single-string method passing its argument to the entry's m(). As in telronex40bb,
 * the two methods for one entry carry different letters, so the pairing has to be read from the
 * field each touches. Unlike telronex40bb, it has no method that calls g() on every entry.
 */
using System;

namespace nsoftware.core
{
    internal class telronex40d5 : ICloneable
    {
        /// <summary>
        /// All thirteen entries exist from construction on and are never replaced, so each call
        /// reaches a live entry.
        /// </summary>
        private telronex40be entry1 = new telronex40be();
        private telronex40be entry2 = new telronex40be();
        private telronex40be entry3 = new telronex40be();
        private telronex40be entry4 = new telronex40be();
        private telronex40be entry5 = new telronex40be();
        private telronex40be entry6 = new telronex40be();
        private telronex40be entry7 = new telronex40be();
        private telronex40be entry8 = new telronex40be();
        private telronex40be entry9 = new telronex40be();
        private telronex40be entry10 = new telronex40be();
        private telronex40be entry11 = new telronex40be();
        private telronex40be entry12 = new telronex40be();
        private telronex40be entry13 = new telronex40be();

        public telronex40d5()
        {
        }

        public string g()
        {
            return entry1.a();
        }

        public string i()
        {
            return entry2.a();
        }

        public string b()
        {
            return entry3.a();
        }

        public string m()
        {
            return entry4.a();
        }

        public string e()
        {
            return entry5.a();
        }

        public string l()
        {
            return entry6.a();
        }

        public string j()
        {
            return entry7.a();
        }

        public string f()
        {
            return entry8.a();
        }

        public string d()
        {
            return entry9.a();
        }

        public string k()
        {
            return entry10.a();
        }

        public string h()
        {
            return entry11.a();
        }

        public string a()
        {
            return entry12.a();
        }

        public string c()
        {
            return entry13.a();
        }

        /// <summary>
        /// The setters map to entries as: c entry1, f entry2, a entry3, g entry4, l entry5, m
        /// entry6, d entry7, e entry8, j entry9, h entry10, b entry11, i entry12, k entry13. The
        /// same letter used as a getter almost always reads a different entry; for example,
        /// c(string) writes entry1 while c() reads entry13.
        /// </summary>
        public void c(string value)
        {
            entry1.m(value);
        }

        public void f(string value)
        {
            entry2.m(value);
        }

        public void a(string value)
        {
            entry3.m(value);
        }

        public void g(string value)
        {
            entry4.m(value);
        }

        public void l(string value)
        {
            entry5.m(value);
        }

        public void m(string value)
        {
            entry6.m(value);
        }

        public void d(string value)
        {
            entry7.m(value);
        }

        public void e(string value)
        {
            entry8.m(value);
        }

        public void j(string value)
        {
            entry9.m(value);
        }

        public void h(string value)
        {
            entry10.m(value);
        }

        public void b(string value)
        {
            entry11.m(value);
        }

        public void i(string value)
        {
            entry12.m(value);
        }

        public void k(string value)
        {
            entry13.m(value);
        }

        /// <summary>
        /// MemberwiseClone copies the thirteen entry fields as they are; if telronex40be is a
        /// reference type, writes through the clone reach the original's entries.
        /// </summary>
        public object Clone()
        {
            return MemberwiseClone();
        }
    }
}
