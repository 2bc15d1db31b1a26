/*
 * Translates between integer codes and the upper-case words placed in shipping requests, with no
 * state: every method is static and uses only its argument. The int-to-word methods use a switch.
 * A value outside the listed cases falls to a default, which is either an empty string or a fixed
 * word, so no input throws. The three word-to-int methods put the text into a telronex40be and
 * test it with n against each word in turn, returning 0 when nothing matches. Several tables have
 * gaps between their codes, and a value in a gap also takes the default.
 */
using nsoftware.core;
using nsoftware.core.j2cs;
using System;
namespace  nsoftware.core {
    internal class telronex40jh {
        /// <summary>
        /// Pickup type word. Codes 1 to 4 each pick one word.
        /// </summary>
        public static String w(int value) {
            switch (value) {
                case 1:
                    return "REQUEST_COURIER";
                case 2:
                    return "DROP_BOX";
                case 3:
                    return "BUSINESS_SERVICE_CENTER";
                case 4:
                    return "STATION";
                default:
                    // Reached by 0, negatives and anything above 4, so an unset code still gives a
                    // pickup word rather than "".
                    return "REGULAR_PICKUP";
            }
        }

        /// <summary>
        /// Service type word for codes 10 to 29. A caller can test for an empty result to see that
        /// no service is chosen. For example, 15 gives the ground word, while 9 or 30 give "".
        /// </summary>
        public static String v(int value) {
            switch (value) {
                case 0:
                    return "";
                case 10:
                    return "PRIORITY_OVERNIGHT";
                case 11:
                    return "STANDARD_OVERNIGHT";
                case 12:
                    return "FIRST_OVERNIGHT";
                case 13:
                    return "FEDEX_2_DAY";
                case 14:
                    return "FEDEX_EXPRESS_SAVER";
                case 15:
                    return "FEDEX_GROUND";
                case 16:
                    return "GROUND_HOME_DELIVERY";
                case 17:
                    return "FEDEX_1_DAY_FREIGHT";
                case 18:
                    return "FEDEX_2_DAY_FREIGHT";
                case 19:
                    return "FEDEX_3_DAY_FREIGHT";
                case 20:
                    return "INTERNATIONAL_PRIORITY";
                case 21:
                    return "INTERNATIONAL_ECONOMY";
                case 22:
                    return "INTERNATIONAL_FIRST";
                case 23:
                    return "INTERNATIONAL_PRIORITY_FREIGHT";
                case 24:
                    return "INTERNATIONAL_ECONOMY_FREIGHT";
                case 25:
                    return "EUROPE_FIRST_INTERNATIONAL_PRIORITY";
                case 26:
                    return "SMART_POST";
                case 27:
                    return "FEDEX_FREIGHT";
                case 28:
                    return "FEDEX_NATIONAL_FREIGHT";
                case 29:
                    return "INTERNATIONAL_GROUND";
                default:
                    // Reached by codes 1 to 9, negatives and anything above 29, so they give the
                    // same result as case 0.
                    return "";
            }
        }

        /// <summary>
        /// Maps service words back to codes. Each test runs only after all earlier ones have
        /// failed, so the first word for which n is true decides the code; "STANDARD_OVERNIGHT"
        /// gives 11.
        /// </summary>
        public static int c(String text) {
            telronex40be value = new nsoftware.core.telronex40be();
            value.m(text);
            if (value.n("PRIORITY_OVERNIGHT")) {
                return 10;
            }
            else {
                if (value.n("STANDARD_OVERNIGHT")) {
                    return 11;
                }
                else {
                    if (value.n("FIRST_OVERNIGHT")) {
                        return 12;
                    }
                    else {
                        if (value.n("FEDEX_2_DAY")) {
                            return 13;
                        }
                        else {
                            if (value.n("FEDEX_EXPRESS_SAVER")) {
                                return 14;
                            }
                            else {
                                if (value.n("FEDEX_GROUND")) {
                                    return 15;
                                }
                                else {
                                    if (value.n("GROUND_HOME_DELIVERY")) {
                                        return 16;
                                    }
                                    else {
                                        if (value.n("FEDEX_1_DAY_FREIGHT")) {
                                            return 17;
                                        }
                                        else {
                                            if (value.n("FEDEX_2_DAY_FREIGHT")) {
                                                return 18;
                                            }
                                            else {
                                                if (value.n("FEDEX_3_DAY_FREIGHT")) {
                                                    return 19;
                                                }
                                                else {
                                                    if (value.n("INTERNATIONAL_PRIORITY")) {
                                                        return 20;
                                                    }
                                                    else {
                                                        if (value.n("INTERNATIONAL_ECONOMY")) {
                                                            return 21;
                                                        }
                                                        else {
                                                            if (value.n("INTERNATIONAL_FIRST")) {
                                                                return 22;
                                                            }
                                                            else {
                                                                if (value.n("INTERNATIONAL_PRIORITY_FREIGHT")) {
                                                                    return 23;
                                                                }
                                                                else {
                                                                    if (value.n("INTERNATIONAL_ECONOMY_FREIGHT")) {
                                                                        return 24;
                                                                    }
                                                                    else {
                                                                        if (value.n("EUROPE_FIRST_INTERNATIONAL_PRIORITY")) {
                                                                            return 25;
                                                                        }
                                                                        else {
                                                                            if (value.n("FEDEX_SMART_POST")) {
                                                                                return 26;
                                                                            }
                                                                            else {
                                                                                if (value.n("FEDEX_FREIGHT")) {
                                                                                    return 27;
                                                                                }
                                                                                else {
                                                                                    if (value.n("FEDEX_NATIONAL_FREIGHT")) {
                                                                                        return 28;
                                                                                    }
                                                                                    else {
                                                                                        if (value.n("INTERNATIONAL_GROUND")) {
                                                                                            return 29;
                                                                                        }
                                                                                        else {
                                                                                            // Reached only when n fails for all twenty words. 0
                                                                                            // is also the code that v turns into "".
                                                                                            return 0;
                                                                                        }
                                                                                    }
                                                                                }
                                                                            }
                                                                        }
                                                                    }
                                                                }
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Packaging word. The six listed codes are spread out (11 to 14, 28 and 31).
        /// </summary>
        public static String u(int value) {
            switch (value) {
                case 11:
                    return "FEDEX_PAK";
                case 12:
                    return "FEDEX_BOX";
                case 28:
                    return "FEDEX_TUBE";
                case 13:
                    return "FEDEX_10KG_BOX";
                case 14:
                    return "FEDEX_25KG_BOX";
                case 31:
                    return "YOUR_PACKAGING";
            }
            // The switch has no default, so 0, 15 and every other unlisted code fall through to
            // this envelope word.
            return "FEDEX_ENVELOPE";
        }

        /// <summary>
        /// Code 0 maps to the word NONE rather than to "", so only codes outside 0 to 3 give an
        /// empty string.
        /// </summary>
        public static String t(int value) {
            switch (value) {
                case 0:
                    return "NONE";
                case 1:
                    return "FRONT";
                case 2:
                    return "SIDE";
                case 3:
                    return "REAR";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Signature option word. Codes 1 to 4 name a level.
        /// </summary>
        public static String s(int value) {
            switch (value) {
                case 1:
                    return "ADULT";
                case 2:
                    return "DIRECT";
                case 3:
                    return "INDIRECT";
                case 4:
                    return "NO_SIGNATURE_REQUIRED";
                default:
                    // Reached by 0 and by every unlisted code.
                    return "SERVICE_DEFAULT";
            }
        }

        /// <summary>
        /// Maps the four signature words back to codes 1 to 4, and the first word for which n is
        /// true decides.
        /// </summary>
        public static int b(String text) {
            telronex40be value = new nsoftware.core.telronex40be();
            value.m(text);
            if (value.n("ADULT")) {
                return 1;
            }
            else {
                if (value.n("DIRECT")) {
                    return 2;
                }
                else {
                    if (value.n("INDIRECT")) {
                        return 3;
                    }
                    else {
                        if (value.n("NO_SIGNATURE_REQUIRED")) {
                            return 4;
                        }
                        else {
                            // Text for which n matches none of the four words gives 0, which s
                            // turns into SERVICE_DEFAULT.
                            return 0;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Payment form word: only 1 and 2 are named, and every other code gives ANY.
        /// </summary>
        public static String r(int value) {
            switch (value) {
                case 1:
                    return "CASH";
                case 2:
                    return "GUARANTEED_FUNDS";
                default:
                    return "ANY";
            }
        }

        /// <summary>
        /// Codes 1 and 2 are named; all other codes, including 0 and negatives, give APPOINTMENT.
        /// </summary>
        public static String q(int value) {
            switch (value) {
                case 1:
                    return "DATE_CERTAIN";
                case 2:
                    return "EVENING";
                default:
                    return "APPOINTMENT";
            }
        }

        /// <summary>
        /// Only code 1 gives ACCOUNT. With no default in the switch, every other code reaches the
        /// return of LIST after it.
        /// </summary>
        public static String p(int value) {
            switch (value) {
                case 1:
                    return "ACCOUNT";
            }
            return "LIST";
        }

        /// <summary>
        /// Payer word for codes 0 to 3. Because 0 is SENDER, an unset code still names a payer,
        /// while codes outside 0 to 3 give "".
        /// </summary>
        public static String o(int value) {
            switch (value) {
                case 0:
                    return "SENDER";
                case 1:
                    return "RECIPIENT";
                case 2:
                    return "THIRD_PARTY";
                case 3:
                    return "COLLECT";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Broker option word for codes 0 to 4; all others give "".
        /// </summary>
        public static String n(int value) {
            switch (value) {
                case 0:
                    return "BROKER_UNASSIGNED";
                case 1:
                    return "BROKER_INCLUSIVE";
                case 2:
                    return "BROKER_INCLUSIVE_NON_RESIDENT_IMPORTER";
                case 3:
                    return "BROKER_SELECT";
                case 4:
                    return "BROKER_SELECT_NON_RESIDENT_IMPORTER";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Purpose word: codes 0 to 3, 6 and 7 are listed, while 4, 5 and codes outside 0 to 7 give
        /// "".
        /// </summary>
        public static String m(int value) {
            switch (value) {
                case 0:
                    return "SOLD";
                case 1:
                    return "GIFT";
                case 2:
                    return "NOT_SOLD";
                case 3:
                    // The returned word is sent exactly as written.
                    return "PERSONAL_EFFECTS";
                case 6:
                    return "REPAIR_AND_RETURN";
                case 7:
                    return "SAMPLE";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Terms word, where some codes share one word: 0 and 1 give FOB_OR_FCA, 3 and 6 give
        /// CFR_OR_CPT, and 4 and 5 give CIF_OR_CIP. Codes 2, 7, 10 and 11 give "", as do those
        /// below 0 or above 12.
        /// </summary>
        public static String l(int value) {
            switch (value) {
                case 0:
                case 1:
                    return "FOB_OR_FCA";
                case 3:
                case 6:
                    return "CFR_OR_CPT";
                case 4:
                case 5:
                    return "CIF_OR_CIP";
                case 8:
                    // This word is also sent exactly as written.
                    return "DDP";
                case 9:
                    return "DDU";
                case 12:
                    return "EXW";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Label image format word for codes 0 to 4; all others give "".
        /// </summary>
        public static String k(int value) {
            switch (value) {
                case 0:
                    return "PDF";
                case 1:
                    return "PNG";
                case 2:
                    return "EPL2";
                case 3:
                    return "ZPLII";
                case 4:
                    return "DPL";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Only codes 0 and 1 are named; all others give "".
        /// </summary>
        public static String j(int value) {
            switch (value) {
                case 0:
                    return "COMMON2D";
                case 1:
                    return "LABEL_DATA_ONLY";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Print order word for code 0 or 1; all others give "".
        /// </summary>
        public static String i(int value) {
            switch (value) {
                case 0:
                    return "TOP_EDGE_OF_TEXT_FIRST";
                case 1:
                    return "BOTTOM_EDGE_OF_TEXT_FIRST";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Label stock word for codes 0 to 11. The codes are not in size order, so the word depends
        /// only on the exact code; for example, 6 and 7 are paper sizes while 10 and 11 are
        /// trailing-tab stock.
        /// </summary>
        public static String h(int value) {
            switch (value) {
                case 0:
                    return "PAPER_4X6";
                case 1:
                    return "PAPER_7X4.75";
                case 2:
                    return "STOCK_4X6";
                case 3:
                    return "STOCK_4X6.75_LEADING_DOC_TAB";
                case 4:
                    return "STOCK_4X8";
                case 5:
                    return "STOCK_4X9_LEADING_DOC_TAB";
                case 6:
                    return "PAPER_4X8";
                case 7:
                    return "PAPER_4X9";
                case 8:
                    return "PAPER_8.5X11_BOTTOM_HALF_LABEL";
                case 9:
                    return "PAPER_8.5X11_TOP_HALF_LABEL";
                case 10:
                    return "STOCK_4X6.75_TRAILING_DOC_TAB";
                case 11:
                    return "STOCK_4X9_TRAILING_DOC_TAB";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Codes 1 to 4 name a type; 0 and all others give "".
        /// </summary>
        public static String g(int value) {
            switch (value) {
                case 1:
                    return "MANIFEST";
                case 2:
                    return "COD";
                case 3:
                    return "HAZMAT";
                case 4:
                    return "MULTIWEIGHT";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Reference type word for codes 1 to 16.
        /// </summary>
        public static String f(int value) {
            switch (value) {
                case 1:
                    return "BILL_OF_LADING";
                case 2:
                    return "COD_RETURN_TRACKING_NUMBER";
                case 3:
                    return "CUSTOMER_AUTHORIZATION_NUMBER";
                case 4:
                    return "CUSTOMER_REFERENCE";
                case 5:
                    return "DEPARTMENT";
                case 6:
                    return "FREE_FORM_REFERENCE";
                case 7:
                    return "GROUND_SHIPMENT_ID";
                case 8:
                    return "GROUND_MPS";
                case 9:
                    return "INVOICE";
                case 10:
                    return "PARTNER_CARRIER_NUMBER";
                case 11:
                    return "PART_NUMBER";
                case 12:
                    return "PURCHASE_ORDER";
                case 13:
                    return "RETURN_MATERIALS_AUTHORIZATION";
                case 14:
                    return "TRACKING_CONTROL_NUMBER";
                case 15:
                    return "SHIPPER_REFERENCE";
                case 16:
                    return "STANDARD_MPS";
                default:
                    // Reached by 0 and every unlisted code, so here the default is a real word,
                    // not "".
                    return "TRACKING_NUMBER_OR_DOORTAG";
            }
        }

        /// <summary>
        /// Format word for codes 0 to 2. Code 2 gives "Wireless" in mixed case, unlike the
        /// upper-case words elsewhere.
        /// </summary>
        public static String e(int value) {
            switch (value) {
                case 0:
                    return "HTML";
                case 1:
                    return "TEXT";
                case 2:
                    return "Wireless";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Role word for codes 1 to 5; 0 and all others give "".
        /// </summary>
        public static String d(int value) {
            switch (value) {
                case 1:
                    return "RECIPIENT";
                case 2:
                    return "SHIPPER";
                case 3:
                    return "BROKER";
                case 4:
                    return "OTHER";
                case 5:
                    return "THIRD_PARTY";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Trailer size word. Codes 1 and 2 are named, and 0 or any other code gives TRAILER_28_FT.
        /// </summary>
        public static String c(int value) {
            switch (value) {
                case 1:
                    return "TRAILER_48_FT";
                case 2:
                    return "TRAILER_53_FT";
                default:
                    return "TRAILER_28_FT";
            }
        }

        /// <summary>
        /// Day-count word for codes 1 to 9; every other code gives UNKNOWN.
        /// </summary>
        public static String b(int value) {
            switch (value) {
                case 1:
                    return "ONE_DAY";
                case 2:
                    return "TWO_DAYS";
                case 3:
                    return "THREE_DAYS";
                case 4:
                    return "FOUR_DAYS";
                case 5:
                    return "FIVE_DAYS";
                case 6:
                    return "SIX_DAYS";
                case 7:
                    return "SEVEN_DAYS";
                case 8:
                    return "EIGHT_DAYS";
                case 9:
                    return "NINE_DAYS";
                default:
                    return "UNKNOWN";
            }
        }

        /// <summary>
        /// Maps the day-count words back to codes. The words are tested in order from ONE_DAY to
        /// NINE_DAYS, and the first one for which n is true sets the result.
        /// </summary>
        public static int a(String text) {
            telronex40be value = new nsoftware.core.telronex40be();
            value.m(text);
            if (value.n("ONE_DAY")) {
                return 1;
            }
            else {
                if (value.n("TWO_DAYS")) {
                    return 2;
                }
                else {
                    if (value.n("THREE_DAYS")) {
                        return 3;
                    }
                    else {
                        if (value.n("FOUR_DAYS")) {
                            return 4;
                        }
                        else {
                            if (value.n("FIVE_DAYS")) {
                                return 5;
                            }
                            else {
                                if (value.n("SIX_DAYS")) {
                                    return 6;
                                }
                                else {
                                    if (value.n("SEVEN_DAYS")) {
                                        return 7;
                                    }
                                    else {
                                        if (value.n("EIGHT_DAYS")) {
                                            return 8;
                                        }
                                        else {
                                            if (value.n("NINE_DAYS")) {
                                                return 9;
                                            }
                                            else {
                                                // Text for which n matches none of the nine words
                                                // gives 0, which b turns back into UNKNOWN.
                                                return 0;
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Codes 1 and 2 are named; every other code, including 0, gives DROP_TRAILER_AGREEMENT.
        /// </summary>
        public static String a(int value) {
            switch (value) {
                case 1:
                    return "LIFTGATE";
                case 2:
                    return "TRACTOR_TRAILER_ACCESS";
                default:
                    return "DROP_TRAILER_AGREEMENT";
            }
        }
    }
}
