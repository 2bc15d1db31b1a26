/*
 * Holds three text values and three integers behind paired getters and setters, with a reset, an
 * all-zero check and a shallow copy.
 */
namespace nsoftware.core
{
	internal class telronex40bf
	{
		private int firstNumber = 0;
		private int secondNumber = 0;
		private int thirdNumber = 0;
		private telronex40be firstText = new telronex40be();
		private telronex40be secondText = new telronex40be();
		private telronex40be thirdText = new telronex40be();

		public telronex40bf()
		{
		}

		/// <summary>
		/// Calls g on each text holder and zeroes all three numbers; the holder objects are kept,
		/// not replaced.
		/// </summary>
		public void h()
		{
			firstText.g();
			secondText.g();
			thirdText.g();
			firstNumber = 0;
			secondNumber = 0;
			thirdNumber = 0;
		}

		public string e()
		{
			return firstText.a();
		}

		public string a()
		{
			return secondText.a();
		}

		public string b()
		{
			return thirdText.a();
		}

		public int d()
		{
			return thirdNumber;
		}

		public int g()
		{
			return firstNumber;
		}

		public int i()
		{
			return secondNumber;
		}

		public bool c()
		{
			// True only when e() of all three holders and all three numbers are zero; any single
			// nonzero value makes it false.
			return (firstText.e() == 0 && secondText.e() == 0 && thirdText.e() == 0 && thirdNumber == 0 && firstNumber == 0 && secondNumber == 0);
		}

		public void a(string value)
		{
			firstText.m(value);
		}

		public void b(string value)
		{
			secondText.m(value);
		}

		public void c(string value)
		{
			thirdText.m(value);
		}

		public void c(int value)
		{
			thirdNumber = value;
		}

		public void a(int value)
		{
			firstNumber = value;
		}

		public void b(int value)
		{
			secondNumber = value;
		}

		public object f()
		{
			// MemberwiseClone copies field references, so the clone shares the three telronex40be
			// holders with the original, while the numbers are copied independently.
			object clone = MemberwiseClone();
			return clone;
		}
	}
}
