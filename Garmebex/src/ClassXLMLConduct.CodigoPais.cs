/*
 * Turns a country name into a numeric country code, returned as a string, as a private helper of
 * the partial class ClassXLMLConduct. The one method compares its argument with a fixed list of
 * upper-case names, with one independent if per name, and the branch that matches sets the result.
 * Names not in the list, an empty argument and a null argument all end as "595". That is also the
 * code listed for "PUERTO RICO", while "UNKNOWN" alone gives "999". No state is kept between
 * calls, so the method needs no setup and can be called in any order.
 */
using System.Windows.Forms;
using automlib;
namespace Garmebex
{
	public partial class ClassXLMLConduct : automlib.Clasedata
	{
		/// <summary>
		/// Returns a code string with no leading zeros. The comparison uses string equality, which
		/// is ordinal and case-sensitive, so the argument must match an entry character for
		/// character: "Canada" or " CANADA" matches nothing and falls through to "595". The list
		/// holds 276 named places whose codes run from "1" to "826" in steps of three, in the order
		/// written, plus the empty and "UNKNOWN" entries.
		/// </summary>
		private string codigopais(string pais)
		{
			// An empty value means no match has been found yet. It lasts to the end only when no
			// branch below fires, and is then replaced by the default.
			string funcvalor = "";
			// An empty argument gets the interim code "0" instead of staying empty, and the
			// closing checks turn both into "595", so blank and unmatched names end the same way.
			// A null argument does not equal "", so it skips this branch and every other one, and
			// also ends as "595".
			if (pais == "")
			{
				funcvalor = "0";
			}
			// The branches are plain if statements, not else-if, so every comparison runs on every
			// call, even after a hit. This gives one answer only while the names stay distinct; a
			// name added twice would take the lower entry's code. Example: "AFGHANISTAN" sets "1"
			// here, every later name test fails, and "1" is returned.
			if (pais == "AFGHANISTAN")
			{
				funcvalor = "1";
			}
			if (pais == "ALBANIA")
			{
				funcvalor = "4";
			}
			if (pais == "ALGERIA")
			{
				funcvalor = "7";
			}
			if (pais == "ANDORRA")
			{
				funcvalor = "10";
			}
			if (pais == "ANGOLA")
			{
				funcvalor = "13";
			}
			if (pais == "ANGUILLA")
			{
				funcvalor = "16";
			}
			if (pais == "ANTARCTICA")
			{
				funcvalor = "19";
			}
			if (pais == "ANTIGUA AND BERBUDA")
			{
				funcvalor = "22";
			}
			if (pais == "ARGENTINA")
			{
				funcvalor = "25";
			}
			if (pais == "ARMENIA")
			{
				funcvalor = "28";
			}
			if (pais == "ARUBA")
			{
				funcvalor = "31";
			}
			if (pais == "ASHMORE AND CARTIER")
			{
				funcvalor = "34";
			}
			if (pais == "AUSTRALIA")
			{
				funcvalor = "37";
			}
			if (pais == "AUSTRIA")
			{
				funcvalor = "40";
			}
			if (pais == "AZERBAIJAN")
			{
				funcvalor = "43";
			}
			if (pais == "AZORES")
			{
				funcvalor = "46";
			}
			if (pais == "BAHAMAS")
			{
				funcvalor = "49";
			}
			if (pais == "BAHRAIN")
			{
				funcvalor = "52";
			}
			if (pais == "BAKER ISLAND")
			{
				funcvalor = "55";
			}
			if (pais == "BANGLADESH")
			{
				funcvalor = "58";
			}
			if (pais == "BARBADOS")
			{
				funcvalor = "61";
			}
			if (pais == "BASSAS DA INDIA")
			{
				funcvalor = "64";
			}
			if (pais == "BELARUS")
			{
				funcvalor = "67";
			}
			if (pais == "BELGIUM")
			{
				funcvalor = "70";
			}
			if (pais == "BELIZE")
			{
				funcvalor = "73";
			}
			if (pais == "BENIN")
			{
				funcvalor = "76";
			}
			if (pais == "BERMUDA")
			{
				funcvalor = "79";
			}
			if (pais == "BHUTAN")
			{
				funcvalor = "82";
			}
			if (pais == "BIRKINA FASO")
			{
				funcvalor = "85";
			}
			if (pais == "BOLIVIA")
			{
				funcvalor = "88";
			}
			if (pais == "BOSNIA-HERZEGOVINA")
			{
				funcvalor = "91";
			}
			if (pais == "BOTWSANA")
			{
				funcvalor = "94";
			}
			if (pais == "BOUVET ISLAND")
			{
				funcvalor = "97";
			}
			if (pais == "BRAZIL")
			{
				funcvalor = "100";
			}
			if (pais == "BRITISH INDIAN OCEAN")
			{
				funcvalor = "103";
			}
			if (pais == "BRUNEI")
			{
				funcvalor = "106";
			}
			if (pais == "BULGARIA")
			{
				funcvalor = "109";
			}
			if (pais == "BURKINA")
			{
				funcvalor = "112";
			}
			if (pais == "BURMA")
			{
				funcvalor = "115";
			}
			if (pais == "BURUNDI")
			{
				funcvalor = "118";
			}
			if (pais == "BYELO SSR")
			{
				funcvalor = "121";
			}
			if (pais == "CAMBODIA")
			{
				funcvalor = "124";
			}
			if (pais == "CAMEROON")
			{
				funcvalor = "127";
			}
			// Trace: "CANADA" matches here and funcvalor becomes "130". No later name equals it,
			// and neither closing check applies because the value is neither "" nor "0", so "130"
			// is returned.
			if (pais == "CANADA")
			{
				funcvalor = "130";
			}
			if (pais == "CANARY ISLANDS")
			{
				funcvalor = "133";
			}
			if (pais == "CAPE VERDE")
			{
				funcvalor = "136";
			}
			if (pais == "CAYMAN ISLANDS")
			{
				funcvalor = "139";
			}
			// Several entries, such as this one, are exactly 20 characters long. Only that exact
			// text matches, so a caller that passes a longer form of the same name gets the
			// default "595".
			if (pais == "CENTRAL AFRICAN REPU")
			{
				funcvalor = "142";
			}
			if (pais == "CHAND")
			{
				funcvalor = "145";
			}
			if (pais == "CHILE")
			{
				funcvalor = "148";
			}
			if (pais == "CHINA")
			{
				funcvalor = "151";
			}
			// These two entries differ only in the text after "CHRISTMAS ISLAND ", so the caller
			// must pass the exact suffix to get "154" or "157". Plain "CHRISTMAS ISLAND" matches
			// neither and gives "595".
			if (pais == "CHRISTMAS ISLAND (IN")
			{
				funcvalor = "154";
			}
			if (pais == "CHRISTMAS ISLAND (PA")
			{
				funcvalor = "157";
			}
			if (pais == "CLIPPERTON ISLAND")
			{
				funcvalor = "160";
			}
			if (pais == "COCOS(KEELING) ISLAN")
			{
				funcvalor = "163";
			}
			if (pais == "COLOMBIA")
			{
				funcvalor = "166";
			}
			if (pais == "COMOROS")
			{
				funcvalor = "169";
			}
			if (pais == "CONGO")
			{
				funcvalor = "172";
			}
			if (pais == "COOK ISLANDS")
			{
				funcvalor = "175";
			}
			if (pais == "CORAL SEA ISLANDS TE")
			{
				funcvalor = "178";
			}
			if (pais == "CORSICA")
			{
				funcvalor = "181";
			}
			if (pais == "COSTA RICA")
			{
				funcvalor = "184";
			}
			// Two keys can name the same place: this entry gives "187", while "IVORY CST" further
			// down gives "367". The code returned depends on the spelling the caller passes.
			if (pais == "COTE D IVOIRE")
			{
				funcvalor = "187";
			}
			if (pais == "CROATIA")
			{
				funcvalor = "190";
			}
			if (pais == "CUBA")
			{
				funcvalor = "193";
			}
			if (pais == "CYPRUS")
			{
				funcvalor = "196";
			}
			if (pais == "CZECH REPUBLIC")
			{
				funcvalor = "199";
			}
			if (pais == "DEM KAMPUC")
			{
				funcvalor = "202";
			}
			if (pais == "DEM YEMEN")
			{
				funcvalor = "205";
			}
			if (pais == "DENMARK")
			{
				funcvalor = "208";
			}
			if (pais == "DJIBOUTI")
			{
				funcvalor = "211";
			}
			if (pais == "DOM REPUBLIC")
			{
				funcvalor = "214";
			}
			if (pais == "DOMINICA")
			{
				funcvalor = "217";
			}
			if (pais == "ECUADOR")
			{
				funcvalor = "220";
			}
			if (pais == "EGYPT")
			{
				funcvalor = "223";
			}
			if (pais == "EL SALVADOR")
			{
				funcvalor = "226";
			}
			if (pais == "EQUATORIAL GUINEA")
			{
				funcvalor = "229";
			}
			if (pais == "ERITREA")
			{
				funcvalor = "232";
			}
			if (pais == "ESTONIA")
			{
				funcvalor = "235";
			}
			if (pais == "ETHIOPIA")
			{
				funcvalor = "238";
			}
			if (pais == "EUROPA ISLAND")
			{
				funcvalor = "241";
			}
			if (pais == "FALKLAND ISLANDS")
			{
				funcvalor = "244";
			}
			if (pais == "FAROE ISLANDS")
			{
				funcvalor = "247";
			}
			if (pais == "FIJI")
			{
				funcvalor = "250";
			}
			if (pais == "FINLAND")
			{
				funcvalor = "253";
			}
			if (pais == "FRANCE")
			{
				funcvalor = "256";
			}
			if (pais == "FRENCH GUIANA")
			{
				funcvalor = "259";
			}
			if (pais == "FRENCH POLYNESIA")
			{
				funcvalor = "262";
			}
			if (pais == "FRENCH SOUTHERN AND")
			{
				funcvalor = "265";
			}
			if (pais == "GABON")
			{
				funcvalor = "268";
			}
			if (pais == "GAMBIA")
			{
				funcvalor = "271";
			}
			if (pais == "GAZA STRIP")
			{
				funcvalor = "274";
			}
			if (pais == "GEORGIA")
			{
				funcvalor = "277";
			}
			if (pais == "GERMANY")
			{
				funcvalor = "280";
			}
			if (pais == "GHANA")
			{
				funcvalor = "283";
			}
			if (pais == "GIBRALTAR")
			{
				funcvalor = "286";
			}
			if (pais == "GLORIOSO ISLANDS")
			{
				funcvalor = "289";
			}
			if (pais == "GREECE")
			{
				funcvalor = "292";
			}
			if (pais == "GREENLAND")
			{
				funcvalor = "295";
			}
			if (pais == "GRENADA")
			{
				funcvalor = "298";
			}
			if (pais == "GUADALOUPE")
			{
				funcvalor = "301";
			}
			if (pais == "GUATEMALA")
			{
				funcvalor = "304";
			}
			if (pais == "GUERNSEY")
			{
				funcvalor = "307";
			}
			if (pais == "GUINEA")
			{
				funcvalor = "310";
			}
			if (pais == "GUINEA-BISSAU")
			{
				funcvalor = "313";
			}
			if (pais == "GUYANA")
			{
				funcvalor = "316";
			}
			if (pais == "HAITI")
			{
				funcvalor = "319";
			}
			if (pais == "HEARD ISLAND & MCDON")
			{
				funcvalor = "322";
			}
			if (pais == "HONDURAS")
			{
				funcvalor = "325";
			}
			if (pais == "HONG KONG")
			{
				funcvalor = "328";
			}
			if (pais == "HOWLAND ISLAND")
			{
				funcvalor = "331";
			}
			if (pais == "HUNGARY")
			{
				funcvalor = "334";
			}
			if (pais == "ICELAND")
			{
				funcvalor = "337";
			}
			if (pais == "INDIA")
			{
				funcvalor = "340";
			}
			if (pais == "INDONESIA")
			{
				funcvalor = "343";
			}
			if (pais == "IRAN")
			{
				funcvalor = "346";
			}
			if (pais == "IRAQ")
			{
				funcvalor = "349";
			}
			if (pais == "IRAQ-SAUDI ARABIA NE")
			{
				funcvalor = "352";
			}
			if (pais == "IRELAND")
			{
				funcvalor = "355";
			}
			if (pais == "ISLE OF MAN")
			{
				funcvalor = "358";
			}
			if (pais == "ISRAEL")
			{
				funcvalor = "361";
			}
			if (pais == "ITALY")
			{
				funcvalor = "364";
			}
			if (pais == "IVORY CST")
			{
				funcvalor = "367";
			}
			if (pais == "JAMAICA")
			{
				funcvalor = "370";
			}
			if (pais == "JAN MAYAN")
			{
				funcvalor = "373";
			}
			if (pais == "JAPAN")
			{
				funcvalor = "376";
			}
			if (pais == "JERSEY")
			{
				funcvalor = "379";
			}
			if (pais == "JOHNSTON ATOLL")
			{
				funcvalor = "382";
			}
			if (pais == "JORDAN")
			{
				funcvalor = "385";
			}
			if (pais == "JUAN DE NOVA ISLAND")
			{
				funcvalor = "388";
			}
			if (pais == "KAZAKHSTAN")
			{
				funcvalor = "391";
			}
			if (pais == "KENYA")
			{
				funcvalor = "394";
			}
			if (pais == "KINGMAN REEF")
			{
				funcvalor = "397";
			}
			if (pais == "KIRIBATI")
			{
				funcvalor = "400";
			}
			// "KOREA" and the two "KOREA, DPR (...)" entries are separate keys with the codes
			// "403", "406" and "409". The comma, the spaces and the brackets must appear exactly
			// as written.
			if (pais == "KOREA")
			{
				funcvalor = "403";
			}
			if (pais == "KOREA, DPR (NORTH)")
			{
				funcvalor = "406";
			}
			if (pais == "KOREA, DPR (SOUTH)")
			{
				funcvalor = "409";
			}
			if (pais == "KUWAIT")
			{
				funcvalor = "412";
			}
			if (pais == "KYRGYZSTAN")
			{
				funcvalor = "415";
			}
			if (pais == "LAOS")
			{
				funcvalor = "418";
			}
			if (pais == "LATVIA")
			{
				funcvalor = "421";
			}
			if (pais == "LEBANON")
			{
				funcvalor = "424";
			}
			if (pais == "LEICHTENSTEIN")
			{
				funcvalor = "427";
			}
			if (pais == "LESOTHO")
			{
				funcvalor = "430";
			}
			if (pais == "LIBERIA")
			{
				funcvalor = "433";
			}
			if (pais == "LIBYA")
			{
				funcvalor = "436";
			}
			if (pais == "LITHUANIA")
			{
				funcvalor = "439";
			}
			if (pais == "LUXEMBOURG")
			{
				funcvalor = "442";
			}
			if (pais == "MACAU")
			{
				funcvalor = "445";
			}
			if (pais == "MACEDONIA")
			{
				funcvalor = "448";
			}
			if (pais == "MADAGASCAR")
			{
				funcvalor = "451";
			}
			if (pais == "MALAWI")
			{
				funcvalor = "454";
			}
			if (pais == "MALAYSIA")
			{
				funcvalor = "457";
			}
			if (pais == "MALDIVES")
			{
				funcvalor = "460";
			}
			if (pais == "MALI")
			{
				funcvalor = "463";
			}
			if (pais == "MALTA")
			{
				funcvalor = "466";
			}
			if (pais == "MARSHALL ISLANDS")
			{
				funcvalor = "469";
			}
			if (pais == "MARTINIQUE")
			{
				funcvalor = "472";
			}
			if (pais == "MAURITANIA")
			{
				funcvalor = "475";
			}
			if (pais == "MAURITIUS")
			{
				funcvalor = "478";
			}
			if (pais == "MEXICO")
			{
				funcvalor = "481";
			}
			if (pais == "MICRONESIA, FEDERATE")
			{
				funcvalor = "484";
			}
			if (pais == "MIDWAY ISLANDS")
			{
				funcvalor = "487";
			}
			if (pais == "MOLDOVA")
			{
				funcvalor = "490";
			}
			if (pais == "MONACO")
			{
				funcvalor = "493";
			}
			if (pais == "MONGOLIA")
			{
				funcvalor = "496";
			}
			if (pais == "MONTENEGRO")
			{
				funcvalor = "499";
			}
			if (pais == "MONTSERRAT")
			{
				funcvalor = "502";
			}
			if (pais == "MOROCCO")
			{
				funcvalor = "505";
			}
			if (pais == "MOZAMBIQUE")
			{
				funcvalor = "508";
			}
			if (pais == "NAMBIA")
			{
				funcvalor = "511";
			}
			if (pais == "NAURU")
			{
				funcvalor = "514";
			}
			if (pais == "NAVASSA ISLAND")
			{
				funcvalor = "517";
			}
			if (pais == "NEPAL")
			{
				funcvalor = "520";
			}
			// "NETHERLAND" and "NETHERLAND ANTILLES" are compared whole, not by prefix, so each
			// keeps its own code, "523" or "526".
			if (pais == "NETHERLAND")
			{
				funcvalor = "523";
			}
			if (pais == "NETHERLAND ANTILLES")
			{
				funcvalor = "526";
			}
			if (pais == "NEW CALEDONIA")
			{
				funcvalor = "529";
			}
			if (pais == "NEW ZEALAND")
			{
				funcvalor = "532";
			}
			if (pais == "NICARAGUA")
			{
				funcvalor = "535";
			}
			if (pais == "NIGER")
			{
				funcvalor = "538";
			}
			if (pais == "NIGERIA")
			{
				funcvalor = "541";
			}
			if (pais == "NIUE")
			{
				funcvalor = "544";
			}
			if (pais == "NORFOLK ISLAND")
			{
				funcvalor = "547";
			}
			if (pais == "NORTHERN IRELAND")
			{
				funcvalor = "550";
			}
			if (pais == "NORTHERN MARIANA ISL")
			{
				funcvalor = "553";
			}
			if (pais == "NORWAY")
			{
				funcvalor = "556";
			}
			if (pais == "OMAN")
			{
				funcvalor = "559";
			}
			if (pais == "PAKISTAN")
			{
				funcvalor = "562";
			}
			if (pais == "PALMYRA ATOLL")
			{
				funcvalor = "565";
			}
			if (pais == "PANAMA")
			{
				funcvalor = "568";
			}
			if (pais == "PAPUA NEW GUINEA")
			{
				funcvalor = "571";
			}
			if (pais == "PARACEL ISLANDS")
			{
				funcvalor = "574";
			}
			if (pais == "PARAGUAY")
			{
				funcvalor = "577";
			}
			if (pais == "PERU")
			{
				funcvalor = "580";
			}
			if (pais == "PHILIPPINES")
			{
				funcvalor = "583";
			}
			if (pais == "PICTAIRN ISLAND")
			{
				funcvalor = "586";
			}
			if (pais == "POLAND")
			{
				funcvalor = "589";
			}
			if (pais == "PORTUGAL")
			{
				funcvalor = "592";
			}
			// "PUERTO RICO" shares its code "595" with the fallback at the end, so a returned
			// "595" on its own does not show whether the name was Puerto Rico, blank, null or not
			// in the list.
			if (pais == "PUERTO RICO")
			{
				funcvalor = "595";
			}
			if (pais == "QATAR")
			{
				funcvalor = "598";
			}
			if (pais == "REUNION")
			{
				funcvalor = "601";
			}
			if (pais == "ROMANIA")
			{
				funcvalor = "604";
			}
			if (pais == "RUSSIA")
			{
				funcvalor = "607";
			}
			if (pais == "RWANDA")
			{
				funcvalor = "610";
			}
			if (pais == "SAMOA")
			{
				funcvalor = "613";
			}
			if (pais == "SAN MARINO")
			{
				funcvalor = "616";
			}
			// Matching is literal, including the two spaces between "TOME" and "AND". A spelling
			// with a single space falls through to "595".
			if (pais == "SAO TOME  AND PRINCI")
			{
				funcvalor = "619";
			}
			if (pais == "SAUDI ARABIA")
			{
				funcvalor = "622";
			}
			if (pais == "SCOTLAND")
			{
				funcvalor = "625";
			}
			if (pais == "SENEGAL")
			{
				funcvalor = "628";
			}
			if (pais == "SERBIA")
			{
				funcvalor = "631";
			}
			if (pais == "SEYCHELLES")
			{
				funcvalor = "634";
			}
			if (pais == "SIERRA LEONE")
			{
				funcvalor = "637";
			}
			if (pais == "SINGAPORE")
			{
				funcvalor = "640";
			}
			if (pais == "SLOVAKIA")
			{
				funcvalor = "643";
			}
			if (pais == "SLOVENIA")
			{
				funcvalor = "646";
			}
			if (pais == "SOLOMON ISLANDS")
			{
				funcvalor = "649";
			}
			if (pais == "SOMALIA")
			{
				funcvalor = "652";
			}
			if (pais == "SOUTH AFRICA")
			{
				funcvalor = "655";
			}
			if (pais == "SOUTH GEORGIA AND SA")
			{
				funcvalor = "658";
			}
			if (pais == "SPAIN")
			{
				funcvalor = "661";
			}
			if (pais == "SPATRY ISLANDS")
			{
				funcvalor = "664";
			}
			if (pais == "SRI LANKA")
			{
				funcvalor = "667";
			}
			if (pais == "ST HELENA")
			{
				funcvalor = "670";
			}
			if (pais == "ST KITTS AND NEVIS")
			{
				funcvalor = "673";
			}
			if (pais == "ST LUCIA")
			{
				funcvalor = "676";
			}
			if (pais == "ST PIERRE AND MIQUEL")
			{
				funcvalor = "679";
			}
			if (pais == "ST VINCENT AND THE G")
			{
				funcvalor = "682";
			}
			if (pais == "SUDAN")
			{
				funcvalor = "685";
			}
			if (pais == "SURINAME")
			{
				funcvalor = "688";
			}
			if (pais == "SVALBARD")
			{
				funcvalor = "691";
			}
			if (pais == "SWAZILAND")
			{
				funcvalor = "694";
			}
			if (pais == "SWEDEN")
			{
				funcvalor = "697";
			}
			if (pais == "SWITZERLAND")
			{
				funcvalor = "700";
			}
			if (pais == "SYRIA")
			{
				funcvalor = "703";
			}
			if (pais == "TAIWAN")
			{
				funcvalor = "706";
			}
			if (pais == "TAJIKISTAN")
			{
				funcvalor = "709";
			}
			if (pais == "TANZANIA")
			{
				funcvalor = "712";
			}
			if (pais == "THAILAND")
			{
				funcvalor = "715";
			}
			if (pais == "TOBAGO")
			{
				funcvalor = "718";
			}
			if (pais == "TOGO")
			{
				funcvalor = "721";
			}
			if (pais == "TOKELAU")
			{
				funcvalor = "724";
			}
			if (pais == "TONGA")
			{
				funcvalor = "727";
			}
			// The ampersand is part of the key, so "TRINIDAD AND TOBAGO" does not match. Plain
			// "TOBAGO" has its own entry with "718".
			if (pais == "TRINIDAD & TOBAGO")
			{
				funcvalor = "730";
			}
			if (pais == "TROMELIN")
			{
				funcvalor = "733";
			}
			if (pais == "TRUST TERRITORY PACI")
			{
				funcvalor = "736";
			}
			if (pais == "TUNISIA")
			{
				funcvalor = "739";
			}
			if (pais == "TURKEY")
			{
				funcvalor = "742";
			}
			if (pais == "TURKMENISTAN")
			{
				funcvalor = "745";
			}
			if (pais == "TURKS AND CAICOS ISL")
			{
				funcvalor = "748";
			}
			if (pais == "TUVALU")
			{
				funcvalor = "751";
			}
			if (pais == "UGANDA")
			{
				funcvalor = "754";
			}
			// "UKRAIN SSR" and "UKRAINE" are separate keys with "757" and "760"; neither test
			// matches the other's text.
			if (pais == "UKRAIN SSR")
			{
				funcvalor = "757";
			}
			if (pais == "UKRAINE")
			{
				funcvalor = "760";
			}
			if (pais == "UNITED ARAB EMIRATES")
			{
				funcvalor = "763";
			}
			if (pais == "UNITED KINGDOM")
			{
				funcvalor = "766";
			}
			if (pais == "UNITED STATES")
			{
				funcvalor = "769";
			}
			if (pais == "URUGUAY")
			{
				funcvalor = "772";
			}
			if (pais == "USSR")
			{
				funcvalor = "775";
			}
			if (pais == "UZBEKISTAN")
			{
				funcvalor = "778";
			}
			if (pais == "VANUATU")
			{
				funcvalor = "781";
			}
			if (pais == "VATICAN CITY")
			{
				funcvalor = "784";
			}
			if (pais == "VENEZUELA")
			{
				funcvalor = "787";
			}
			if (pais == "VIET NAM")
			{
				funcvalor = "790";
			}
			if (pais == "VIRGIN ISLANDS (BRIT")
			{
				funcvalor = "793";
			}
			if (pais == "WAKE ISLAND")
			{
				funcvalor = "796";
			}
			if (pais == "WALES")
			{
				funcvalor = "799";
			}
			if (pais == "WALLIS AND FUTUNA")
			{
				funcvalor = "802";
			}
			if (pais == "WEST BANK")
			{
				funcvalor = "805";
			}
			if (pais == "WESTERN SAHARA")
			{
				funcvalor = "808";
			}
			if (pais == "WESTERN SAMOA")
			{
				funcvalor = "811";
			}
			if (pais == "YEMEN")
			{
				funcvalor = "814";
			}
			if (pais == "YUGOSLAVIA")
			{
				funcvalor = "817";
			}
			if (pais == "ZAIRE")
			{
				funcvalor = "820";
			}
			if (pais == "ZAMBIA")
			{
				funcvalor = "823";
			}
			if (pais == "ZIMBABWE")
			{
				funcvalor = "826";
			}
			// "UNKNOWN" is the only name mapped outside the step-of-three range. It yields "999",
			// and since that is neither "" nor "0" the default does not replace it.
			if (pais == "UNKNOWN")
			{
				funcvalor = "999";
			}
			// This runs after every name test. Reaching it with "" means no entry matched, which
			// includes a null argument, and such input becomes "595".
			if (funcvalor == "")
			{
				funcvalor = "595";
			}
			// This converts the interim "0" set for an empty argument, so the method never returns
			// "0".
			if (funcvalor == "0")
			{
				funcvalor = "595";
			}
			// The result is always one of the listed codes or "595", never empty or null.
			return funcvalor;
		}
		}
}
