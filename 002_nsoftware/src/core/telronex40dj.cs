namespace nsoftware.core
{
	/// <summary>
	/// UPS code tables: the component's enum values turned into the codes UPS requests carry.
	/// Values with no UPS code give "".
	/// </summary>
	internal class telronex40dj
	{
		/// <summary>
		/// Pickup type (UpsratesPickupTypes) to its PickupType code.
		/// </summary>
		public static string w(int pickupType)
		{
			switch (pickupType)
			{
				case 0: return "01";
				case 1: return "03";
				case 2: return "06";
				case 3: return "07";
				case 4: return "11";
				case 5: return "19";
				case 6: return "20";
				default: return "";
			}
		}

		/// <summary>
		/// Packaging type (TPackagingTypes) to its PackagingType code.
		/// </summary>
		public static string u(int packagingType)
		{
			switch (packagingType)
			{
				case 0: return "00";
				case 2: return "01";
				case 31: return "02";
				case 28: return "03";
				case 11: return "04";
				case 12: return "21";
				case 14: return "24";
				case 13: return "25";
				case 30: return "30";
				case 15: return "2a";
				case 16: return "2b";
				case 17: return "2c";
				default: return "";
			}
		}

		/// <summary>
		/// Packaging type (TPackagingTypes) to its description.
		/// </summary>
		public static string t(int packagingType)
		{
			switch (packagingType)
			{
				case 0: return "Unknown";
				case 2: return "UPS Letter";
				case 31: return "Package";
				case 28: return "Tube";
				case 11: return "Pak";
				case 12: return "UPS Express Box";
				case 14: return "UPS 25KG Box";
				case 13: return "UPS 10KG Box";
				case 30: return "Pallet";
				case 15: return "Small Express Box";
				case 16: return "Medium Express Box";
				case 17: return "Large Express Box";
				default: return "";
			}
		}

		/// <summary>
		/// Signature type (TSignatureTypes) to its delivery confirmation (DCISType) code.
		/// </summary>
		public static string s(int signatureType)
		{
			switch (signatureType)
			{
				case 1: return "3";
				case 2:
				case 3: return "2";
				case 4: return "1";
				default: return "";
			}
		}

		/// <summary>
		/// Shipment COD type (cash, check) to its CODFundsCode.
		/// </summary>
		public static string r(int codType)
		{
			return codType == 0 ? "1" : codType == 1 ? "9" : "";
		}

		/// <summary>
		/// Package COD type (TPCODTypes) to its CODFundsCode.
		/// </summary>
		public static string q(int codType)
		{
			return codType == 0 ? "0" : codType == 1 ? "8" : "";
		}

		/// <summary>
		/// Label image type (UpsshipLabelImageTypes) to its LabelPrintMethod code.
		/// </summary>
		public static string k(int labelImageType)
		{
			switch (labelImageType)
			{
				case 0: return "GIF";
				case 1: return "EPL";
				case 2: return "SPL";
				case 3: return "ZPL";
				case 4: return "STARPL";
				default: return "";
			}
		}

		/// <summary>
		/// Notification flags to the NotificationCode of the lowest flag set: 1 ship,
		/// 2 exception, 4 delivery.
		/// </summary>
		public static string p(int flags)
		{
			if ((flags & 1) != 0) return "6";
			if ((flags & 2) != 0) return "7";
			if ((flags & 4) != 0) return "8";
			return "";
		}
	}
}
