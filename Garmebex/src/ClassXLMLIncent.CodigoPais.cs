/*
 * Converts a country name into a numeric code string, and falls back to a fixed default when the
 * name is blank or not recognized. The single private method compares its argument with a
 * hard-coded list of uppercase names by exact string equality. It records the code of the name
 * that matches, then rewrites the blank and no-match results to "595". No state outside the method
 * is read or written, so calls may come in any order and each result depends only on the argument.
 */
using Tribtipo2;
using automlib;
using System.Windows.Forms;

namespace Garmebex
{
    public partial class ClassXLMLIncent : Clasedata
    {

        /// <summary>
        /// Returns the code as text, such as "100" or "595", not as a number. The match is ordinal
        /// and case-sensitive. "BRAZIL" yields "100", while "Brazil" or " BRAZIL" with a leading
        /// space matches nothing and ends as the default "595". A null argument also matches
        /// nothing, because the string equality operator returns false against a non-null literal
        /// instead of throwing, so null likewise returns "595".
        /// </summary>
        private string codigopais(string pais)
        {
            // The empty string here marks that no name has matched yet. The check at the end
            // relies on it to detect an unrecognized argument, so starting from any other value
            // would let that value leak out as a code.
            string retu = "";
            // An empty argument is mapped to "0" first, but that value does not survive. No listed
            // name equals the empty string, so retu stays "0" and the second fallback check turns
            // it into "595". Trace: "" becomes "0" here, stays unchanged through the list, and
            // becomes "595" on return.
            if (pais == "") { retu = "0"; }
            // The chain uses separate if statements, not else-if, so every comparison runs on each
            // call even after a match is found. The listed names are all distinct, so at most one
            // of them can be true and the order of the list does not change the result. From here
            // to ZIMBABWE the codes rise by three per line in the alphabetical order of the names,
            // from "1" to "826".
            if (pais == "AFGHANISTAN") { retu = "1"; }
            if (pais == "ALBANIA") { retu = "4"; }
            if (pais == "ALGERIA") { retu = "7"; }
            if (pais == "ANDORRA") { retu = "10"; }
            if (pais == "ANGOLA") { retu = "13"; }
            if (pais == "ANGUILLA") { retu = "16"; }
            if (pais == "ANTARCTICA") { retu = "19"; }
            if (pais == "ANTIGUA AND BERBUDA") { retu = "22"; }
            if (pais == "ARGENTINA") { retu = "25"; }
            if (pais == "ARMENIA") { retu = "28"; }
            if (pais == "ARUBA") { retu = "31"; }
            if (pais == "ASHMORE AND CARTIER") { retu = "34"; }
            if (pais == "AUSTRALIA") { retu = "37"; }
            if (pais == "AUSTRIA") { retu = "40"; }
            if (pais == "AZERBAIJAN") { retu = "43"; }
            if (pais == "AZORES") { retu = "46"; }
            if (pais == "BAHAMAS") { retu = "49"; }
            if (pais == "BAHRAIN") { retu = "52"; }
            if (pais == "BAKER ISLAND") { retu = "55"; }
            if (pais == "BANGLADESH") { retu = "58"; }
            if (pais == "BARBADOS") { retu = "61"; }
            if (pais == "BASSAS DA INDIA") { retu = "64"; }
            if (pais == "BELARUS") { retu = "67"; }
            if (pais == "BELGIUM") { retu = "70"; }
            if (pais == "BELIZE") { retu = "73"; }
            if (pais == "BENIN") { retu = "76"; }
            if (pais == "BERMUDA") { retu = "79"; }
            if (pais == "BHUTAN") { retu = "82"; }
            if (pais == "BIRKINA FASO") { retu = "85"; }
            if (pais == "BOLIVIA") { retu = "88"; }
            if (pais == "BOSNIA-HERZEGOVINA") { retu = "91"; }
            // Names are compared exactly as spelled in this list, so the input must carry the same
            // letters, e.g. "BOTWSANA", for this code to be returned.
            if (pais == "BOTWSANA") { retu = "94"; }
            if (pais == "BOUVET ISLAND") { retu = "97"; }
            if (pais == "BRAZIL") { retu = "100"; }
            if (pais == "BRITISH INDIAN OCEAN") { retu = "103"; }
            if (pais == "BRUNEI") { retu = "106"; }
            if (pais == "BULGARIA") { retu = "109"; }
            if (pais == "BURKINA") { retu = "112"; }
            if (pais == "BURMA") { retu = "115"; }
            if (pais == "BURUNDI") { retu = "118"; }
            if (pais == "BYELO SSR") { retu = "121"; }
            if (pais == "CAMBODIA") { retu = "124"; }
            if (pais == "CAMEROON") { retu = "127"; }
            if (pais == "CANADA") { retu = "130"; }
            if (pais == "CANARY ISLANDS") { retu = "133"; }
            if (pais == "CAPE VERDE") { retu = "136"; }
            if (pais == "CAYMAN ISLANDS") { retu = "139"; }
            // Some names are stored cut at twenty characters, such as "CENTRAL AFRICAN REPU" here
            // and "CHRISTMAS ISLAND (IN" below. Only that exact shortened text matches, so passing
            // the full "CENTRAL AFRICAN REPUBLIC" finds nothing and returns "595".
            if (pais == "CENTRAL AFRICAN REPU") { retu = "142"; }
            if (pais == "CHAND") { retu = "145"; }
            if (pais == "CHILE") { retu = "148"; }
            if (pais == "CHINA") { retu = "151"; }
            if (pais == "CHRISTMAS ISLAND (IN") { retu = "154"; }
            if (pais == "CHRISTMAS ISLAND (PA") { retu = "157"; }
            if (pais == "CLIPPERTON ISLAND") { retu = "160"; }
            if (pais == "COCOS(KEELING) ISLAN") { retu = "163"; }
            if (pais == "COLOMBIA") { retu = "166"; }
            if (pais == "COMOROS") { retu = "169"; }
            if (pais == "CONGO") { retu = "172"; }
            if (pais == "COOK ISLANDS") { retu = "175"; }
            if (pais == "CORAL SEA ISLANDS TE") { retu = "178"; }
            if (pais == "CORSICA") { retu = "181"; }
            if (pais == "COSTA RICA") { retu = "184"; }
            if (pais == "COTE D IVOIRE") { retu = "187"; }
            if (pais == "CROATIA") { retu = "190"; }
            if (pais == "CUBA") { retu = "193"; }
            if (pais == "CYPRUS") { retu = "196"; }
            if (pais == "CZECH REPUBLIC") { retu = "199"; }
            if (pais == "DEM KAMPUC") { retu = "202"; }
            if (pais == "DEM YEMEN") { retu = "205"; }
            if (pais == "DENMARK") { retu = "208"; }
            if (pais == "DJIBOUTI") { retu = "211"; }
            if (pais == "DOM REPUBLIC") { retu = "214"; }
            if (pais == "DOMINICA") { retu = "217"; }
            if (pais == "ECUADOR") { retu = "220"; }
            if (pais == "EGYPT") { retu = "223"; }
            if (pais == "EL SALVADOR") { retu = "226"; }
            if (pais == "EQUATORIAL GUINEA") { retu = "229"; }
            if (pais == "ERITREA") { retu = "232"; }
            if (pais == "ESTONIA") { retu = "235"; }
            if (pais == "ETHIOPIA") { retu = "238"; }
            if (pais == "EUROPA ISLAND") { retu = "241"; }
            if (pais == "FALKLAND ISLANDS") { retu = "244"; }
            if (pais == "FAROE ISLANDS") { retu = "247"; }
            if (pais == "FIJI") { retu = "250"; }
            if (pais == "FINLAND") { retu = "253"; }
            if (pais == "FRANCE") { retu = "256"; }
            if (pais == "FRENCH GUIANA") { retu = "259"; }
            if (pais == "FRENCH POLYNESIA") { retu = "262"; }
            if (pais == "FRENCH SOUTHERN AND") { retu = "265"; }
            if (pais == "GABON") { retu = "268"; }
            if (pais == "GAMBIA") { retu = "271"; }
            if (pais == "GAZA STRIP") { retu = "274"; }
            if (pais == "GEORGIA") { retu = "277"; }
            if (pais == "GERMANY") { retu = "280"; }
            if (pais == "GHANA") { retu = "283"; }
            if (pais == "GIBRALTAR") { retu = "286"; }
            if (pais == "GLORIOSO ISLANDS") { retu = "289"; }
            if (pais == "GREECE") { retu = "292"; }
            if (pais == "GREENLAND") { retu = "295"; }
            if (pais == "GRENADA") { retu = "298"; }
            if (pais == "GUADALOUPE") { retu = "301"; }
            if (pais == "GUATEMALA") { retu = "304"; }
            if (pais == "GUERNSEY") { retu = "307"; }
            if (pais == "GUINEA") { retu = "310"; }
            if (pais == "GUINEA-BISSAU") { retu = "313"; }
            if (pais == "GUYANA") { retu = "316"; }
            if (pais == "HAITI") { retu = "319"; }
            if (pais == "HEARD ISLAND & MCDON") { retu = "322"; }
            if (pais == "HONDURAS") { retu = "325"; }
            if (pais == "HONG KONG") { retu = "328"; }
            if (pais == "HOWLAND ISLAND") { retu = "331"; }
            if (pais == "HUNGARY") { retu = "334"; }
            if (pais == "ICELAND") { retu = "337"; }
            if (pais == "INDIA") { retu = "340"; }
            if (pais == "INDONESIA") { retu = "343"; }
            if (pais == "IRAN") { retu = "346"; }
            if (pais == "IRAQ") { retu = "349"; }
            // No prefix matching is done, so "IRAQ" and this longer name that begins with it are
            // separate entries: "IRAQ" returns "349" and "IRAQ-SAUDI ARABIA NE" returns "352".
            if (pais == "IRAQ-SAUDI ARABIA NE") { retu = "352"; }
            if (pais == "IRELAND") { retu = "355"; }
            if (pais == "ISLE OF MAN") { retu = "358"; }
            if (pais == "ISRAEL") { retu = "361"; }
            if (pais == "ITALY") { retu = "364"; }
            // "IVORY CST" and "COTE D IVOIRE" above are separate entries, so the two spellings
            // return different codes, "367" and "187".
            if (pais == "IVORY CST") { retu = "367"; }
            if (pais == "JAMAICA") { retu = "370"; }
            if (pais == "JAN MAYAN") { retu = "373"; }
            if (pais == "JAPAN") { retu = "376"; }
            if (pais == "JERSEY") { retu = "379"; }
            if (pais == "JOHNSTON ATOLL") { retu = "382"; }
            if (pais == "JORDAN") { retu = "385"; }
            if (pais == "JUAN DE NOVA ISLAND") { retu = "388"; }
            if (pais == "KAZAKHSTAN") { retu = "391"; }
            if (pais == "KENYA") { retu = "394"; }
            if (pais == "KINGMAN REEF") { retu = "397"; }
            if (pais == "KIRIBATI") { retu = "400"; }
            // "KOREA" and the two "KOREA, DPR" entries are separate strings with separate codes.
            // Because matching is whole-string, "KOREA, DPR (NORTH)" returns "406", not "403".
            if (pais == "KOREA") { retu = "403"; }
            if (pais == "KOREA, DPR (NORTH)") { retu = "406"; }
            if (pais == "KOREA, DPR (SOUTH)") { retu = "409"; }
            if (pais == "KUWAIT") { retu = "412"; }
            if (pais == "KYRGYZSTAN") { retu = "415"; }
            if (pais == "LAOS") { retu = "418"; }
            if (pais == "LATVIA") { retu = "421"; }
            if (pais == "LEBANON") { retu = "424"; }
            if (pais == "LEICHTENSTEIN") { retu = "427"; }
            if (pais == "LESOTHO") { retu = "430"; }
            if (pais == "LIBERIA") { retu = "433"; }
            if (pais == "LIBYA") { retu = "436"; }
            if (pais == "LITHUANIA") { retu = "439"; }
            if (pais == "LUXEMBOURG") { retu = "442"; }
            if (pais == "MACAU") { retu = "445"; }
            if (pais == "MACEDONIA") { retu = "448"; }
            if (pais == "MADAGASCAR") { retu = "451"; }
            if (pais == "MALAWI") { retu = "454"; }
            if (pais == "MALAYSIA") { retu = "457"; }
            if (pais == "MALDIVES") { retu = "460"; }
            if (pais == "MALI") { retu = "463"; }
            if (pais == "MALTA") { retu = "466"; }
            if (pais == "MARSHALL ISLANDS") { retu = "469"; }
            if (pais == "MARTINIQUE") { retu = "472"; }
            if (pais == "MAURITANIA") { retu = "475"; }
            if (pais == "MAURITIUS") { retu = "478"; }
            if (pais == "MEXICO") { retu = "481"; }
            if (pais == "MICRONESIA, FEDERATE") { retu = "484"; }
            if (pais == "MIDWAY ISLANDS") { retu = "487"; }
            if (pais == "MOLDOVA") { retu = "490"; }
            if (pais == "MONACO") { retu = "493"; }
            if (pais == "MONGOLIA") { retu = "496"; }
            if (pais == "MONTENEGRO") { retu = "499"; }
            if (pais == "MONTSERRAT") { retu = "502"; }
            if (pais == "MOROCCO") { retu = "505"; }
            if (pais == "MOZAMBIQUE") { retu = "508"; }
            if (pais == "NAMBIA") { retu = "511"; }
            if (pais == "NAURU") { retu = "514"; }
            if (pais == "NAVASSA ISLAND") { retu = "517"; }
            if (pais == "NEPAL") { retu = "520"; }
            if (pais == "NETHERLAND") { retu = "523"; }
            if (pais == "NETHERLAND ANTILLES") { retu = "526"; }
            if (pais == "NEW CALEDONIA") { retu = "529"; }
            if (pais == "NEW ZEALAND") { retu = "532"; }
            if (pais == "NICARAGUA") { retu = "535"; }
            if (pais == "NIGER") { retu = "538"; }
            if (pais == "NIGERIA") { retu = "541"; }
            if (pais == "NIUE") { retu = "544"; }
            if (pais == "NORFOLK ISLAND") { retu = "547"; }
            if (pais == "NORTHERN IRELAND") { retu = "550"; }
            if (pais == "NORTHERN MARIANA ISL") { retu = "553"; }
            if (pais == "NORWAY") { retu = "556"; }
            if (pais == "OMAN") { retu = "559"; }
            if (pais == "PAKISTAN") { retu = "562"; }
            if (pais == "PALMYRA ATOLL") { retu = "565"; }
            if (pais == "PANAMA") { retu = "568"; }
            if (pais == "PAPUA NEW GUINEA") { retu = "571"; }
            if (pais == "PARACEL ISLANDS") { retu = "574"; }
            if (pais == "PARAGUAY") { retu = "577"; }
            if (pais == "PERU") { retu = "580"; }
            if (pais == "PHILIPPINES") { retu = "583"; }
            if (pais == "PICTAIRN ISLAND") { retu = "586"; }
            if (pais == "POLAND") { retu = "589"; }
            if (pais == "PORTUGAL") { retu = "592"; }
            // PUERTO RICO maps to "595", the same string the fallbacks at the end return. A result
            // of "595" on its own therefore does not tell a caller whether the argument was this
            // name, empty, null or unrecognized.
            if (pais == "PUERTO RICO") { retu = "595"; }
            if (pais == "QATAR") { retu = "598"; }
            if (pais == "REUNION") { retu = "601"; }
            if (pais == "ROMANIA") { retu = "604"; }
            if (pais == "RUSSIA") { retu = "607"; }
            if (pais == "RWANDA") { retu = "610"; }
            if (pais == "SAMOA") { retu = "613"; }
            if (pais == "SAN MARINO") { retu = "616"; }
            // This entry has two spaces between "SAO TOME" and "AND". A single-spaced "SAO TOME
            // AND PRINCI" does not equal it and falls through to "595".
            if (pais == "SAO TOME  AND PRINCI") { retu = "619"; }
            if (pais == "SAUDI ARABIA") { retu = "622"; }
            if (pais == "SCOTLAND") { retu = "625"; }
            if (pais == "SENEGAL") { retu = "628"; }
            if (pais == "SERBIA") { retu = "631"; }
            if (pais == "SEYCHELLES") { retu = "634"; }
            if (pais == "SIERRA LEONE") { retu = "637"; }
            if (pais == "SINGAPORE") { retu = "640"; }
            if (pais == "SLOVAKIA") { retu = "643"; }
            if (pais == "SLOVENIA") { retu = "646"; }
            if (pais == "SOLOMON ISLANDS") { retu = "649"; }
            if (pais == "SOMALIA") { retu = "652"; }
            if (pais == "SOUTH AFRICA") { retu = "655"; }
            if (pais == "SOUTH GEORGIA AND SA") { retu = "658"; }
            if (pais == "SPAIN") { retu = "661"; }
            if (pais == "SPATRY ISLANDS") { retu = "664"; }
            if (pais == "SRI LANKA") { retu = "667"; }
            if (pais == "ST HELENA") { retu = "670"; }
            if (pais == "ST KITTS AND NEVIS") { retu = "673"; }
            if (pais == "ST LUCIA") { retu = "676"; }
            if (pais == "ST PIERRE AND MIQUEL") { retu = "679"; }
            if (pais == "ST VINCENT AND THE G") { retu = "682"; }
            if (pais == "SUDAN") { retu = "685"; }
            if (pais == "SURINAME") { retu = "688"; }
            if (pais == "SVALBARD") { retu = "691"; }
            if (pais == "SWAZILAND") { retu = "694"; }
            if (pais == "SWEDEN") { retu = "697"; }
            if (pais == "SWITZERLAND") { retu = "700"; }
            if (pais == "SYRIA") { retu = "703"; }
            if (pais == "TAIWAN") { retu = "706"; }
            if (pais == "TAJIKISTAN") { retu = "709"; }
            if (pais == "TANZANIA") { retu = "712"; }
            if (pais == "THAILAND") { retu = "715"; }
            if (pais == "TOBAGO") { retu = "718"; }
            if (pais == "TOGO") { retu = "721"; }
            if (pais == "TOKELAU") { retu = "724"; }
            if (pais == "TONGA") { retu = "727"; }
            if (pais == "TRINIDAD & TOBAGO") { retu = "730"; }
            if (pais == "TROMELIN") { retu = "733"; }
            if (pais == "TRUST TERRITORY PACI") { retu = "736"; }
            if (pais == "TUNISIA") { retu = "739"; }
            if (pais == "TURKEY") { retu = "742"; }
            if (pais == "TURKMENISTAN") { retu = "745"; }
            if (pais == "TURKS AND CAICOS ISL") { retu = "748"; }
            if (pais == "TUVALU") { retu = "751"; }
            if (pais == "UGANDA") { retu = "754"; }
            if (pais == "UKRAIN SSR") { retu = "757"; }
            // "UKRAIN SSR" on the line above and "UKRAINE" here are distinct entries, returning
            // "757" and "760" respectively.
            if (pais == "UKRAINE") { retu = "760"; }
            if (pais == "UNITED ARAB EMIRATES") { retu = "763"; }
            if (pais == "UNITED KINGDOM") { retu = "766"; }
            if (pais == "UNITED STATES") { retu = "769"; }
            if (pais == "URUGUAY") { retu = "772"; }
            if (pais == "USSR") { retu = "775"; }
            if (pais == "UZBEKISTAN") { retu = "778"; }
            if (pais == "VANUATU") { retu = "781"; }
            if (pais == "VATICAN CITY") { retu = "784"; }
            if (pais == "VENEZUELA") { retu = "787"; }
            if (pais == "VIET NAM") { retu = "790"; }
            if (pais == "VIRGIN ISLANDS (BRIT") { retu = "793"; }
            if (pais == "WAKE ISLAND") { retu = "796"; }
            if (pais == "WALES") { retu = "799"; }
            if (pais == "WALLIS AND FUTUNA") { retu = "802"; }
            if (pais == "WEST BANK") { retu = "805"; }
            if (pais == "WESTERN SAHARA") { retu = "808"; }
            if (pais == "WESTERN SAMOA") { retu = "811"; }
            if (pais == "YEMEN") { retu = "814"; }
            if (pais == "YUGOSLAVIA") { retu = "817"; }
            if (pais == "ZAIRE") { retu = "820"; }
            if (pais == "ZAMBIA") { retu = "823"; }
            if (pais == "ZIMBABWE") { retu = "826"; }
            // UNKNOWN is an explicit entry whose code "999" is returned as is and breaks the
            // step-of-three pattern. Empty or unmatched input, by contrast, is replaced with "595"
            // below.
            if (pais == "UNKNOWN") { retu = "999"; }


            // retu is still empty here only when no listed name matched, which includes a null
            // argument. For example, "MEXICO CITY" skips every branch and leaves "", which becomes
            // "595".
            if (retu == "") { retu = "595"; }
            // Handles the empty-argument case set near the top. Without it the method would return
            // "0" for "", since no other branch can overwrite that value.
            if (retu == "0") { retu = "595"; }
            // The returned string is never empty and never "0": every path ends with either a code
            // from the list or "595".
            return retu;
        }
    }
}
