/*
 * Holds five telronex40be entries, each read by a parameterless method that returns its a() and
 * written by a one-string method that passes the value to its m(). Getter and setter letters
 * differ per entry: d() and b(string) share entry2, f() and e(string) entry3, a() and c(string)
 * entry4, b() and a(string) entry5.
 */
using System;

namespace nsoftware.core
{
    /// <summary>
    /// Five entries named like telronex40d5. For example, e() reads entry1 while d(string) writes it,
    /// and the parameterless c() reads nothing.
    /// </summary>
    internal class telronex40bb : ICloneable
    {
        /// <summary>
        /// Every entry is created with the object and never reassigned here, so no getter or setter
        /// meets a null entry.
        /// </summary>
        private telronex40be entry1 = new telronex40be();
        private telronex40be entry2 = new telronex40be();
        private telronex40be entry3 = new telronex40be();
        private telronex40be entry4 = new telronex40be();
        private telronex40be entry5 = new telronex40be();

        public telronex40bb()
        {
        }

        public string e()
        {
            return entry1.a();
        }

        public string d()
        {
            return entry2.a();
        }

        public string f()
        {
            return entry3.a();
        }

        public string a()
        {
            return entry4.a();
        }

        public string b()
        {
            return entry5.a();
        }

        public void d(string value)
        {
            entry1.m(value);
        }

        public void b(string value)
        {
            entry2.m(value);
        }

        public void e(string value)
        {
            entry3.m(value);
        }

        public void c(string value)
        {
            entry4.m(value);
        }

        public void a(string value)
        {
            entry5.m(value);
        }

        /// <summary>
        /// Calls g() on the five entries in field order, entry1 to entry5.
        /// </summary>
        public void c()
        {
            entry1.g();
            entry2.g();
            entry3.g();
            entry4.g();
            entry5.g();
        }

        /// <summary>
        /// MemberwiseClone copies each entry field as is, so if telronex40be is a reference type
        /// the clone shares its entries with the original.
        /// </summary>
        public object Clone()
        {
            return MemberwiseClone();
        }
    }
}
