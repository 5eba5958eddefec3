' Maps Windows numeric language identifiers to English display names. A block of Short constants
' holds the codes, and a parallel block of String constants holds the names, matched by the suffix
' after "gc" or "gcsz". GetLanguageList returns a new Collection of the codes, and GetLanguageName
' turns one code back into its name through a Select Case, so a caller can enumerate the list and
' label each entry. The module keeps no mutable state, and neither function relies on the other
' having been called first. Two pairs of code constants share a value, which shapes both functions
' as noted where they appear.
Option Strict Off
Option Explicit On

''' <summary>
''' Public members of a Module are shared and reachable from anywhere in the project without
''' qualification, so these constant names act as a project-wide vocabulary; renaming one breaks
''' every caller that uses it.
''' </summary>
Module modLanguages
	
	' ------------------------------------------------------------
	' ISO/IEC 14652 locales supported
	' ------------------------------------------------------------
	
	' Native Language Support v1 extended LCIDs
	Public Const gcAfrikaans As Short = &H436s
	Public Const gcAlbanian As Short = &H41Cs
	''' <summary>
	''' gcArabicSaudiArabia holds this same &amp;H401, so the two names denote one code; the list
	''' and the name lookup below each treat &amp;H401 as gcArabic.
	''' </summary>
	Public Const gcArabic As Short = &H401s
	''' <summary>
	''' Worked example of the layout: &amp;H1401 = 5 * &amp;H400 + &amp;H01, so the primary part
	''' &amp;H01 matches gcArabic and the sublanguage is 5. Every Arabic regional code here ends in
	''' &amp;H01 in the same way.
	''' </summary>
	Public Const gcArabicAlgeria As Short = &H1401s 
	Public Const gcArabicBahrain As Short = &H3C01s 
	' Arab Republic of Egypt
	Public Const gcArabicEgypt As Short = &HC01s 
	' Republic of Iraq
	Public Const gcArabicIraq As Short = &H801s 
	' Hashemite Kingdom of Jordan
	Public Const gcArabicJordan As Short = &H2C01s 
	' State Of Kuwait
	Public Const gcArabicKuwait As Short = &H3401s 
	' Republic Of Lebanon
	Public Const gcArabicLebanon As Short = &H3001s 
	' Libyan Arab Jamahirya
	Public Const gcArabicLibya As Short = &H1001s 
	' Kingdom of Morocco
	Public Const gcArabicMorocco As Short = &H1801s 
	' Sultanate of Oman
	Public Const gcArabicOman As Short = &H2001s 
	' State of Qatar
	Public Const gcArabicQatar As Short = &H4001s 
	' Kingdom of Saudi Arabia
	Public Const gcArabicSaudiArabia As Short = &H401s 
	Public Const gcArabicSyria As Short = &H2801s 
	Public Const gcArabicTunisia As Short = &H1C01s 
	' United Arab Emirates
	Public Const gcArabicUAE As Short = &H3801s 
	' Yemen
	Public Const gcArabicYemen As Short = &H2401s 
	Public Const gcArmenian As Short = &H42Bs 
	Public Const gcAssamese As Short = &H44Ds 
	''' <summary>
	''' The Azeri script variants share primary &amp;H2C and differ only by sublanguage: &amp;H42C
	''' is 1 * &amp;H400 + &amp;H2C and &amp;H82C is 2 * &amp;H400 + &amp;H2C.
	''' </summary>
	Public Const gcAzeriCyrillic As Short = &H82Cs
	Public Const gcAzeriLatin As Short = &H42Cs
	Public Const gcBasque As Short = &H42Ds
	Public Const gcBelgianDutch As Short = &H813s 
	Public Const gcBelgianFrench As Short = &H80Cs 
	Public Const gcBengali As Short = &H445s 
	''' <summary>
	''' This constant sits among the B names rather than the P names, and GetLanguageList and
	''' GetLanguageName follow the same order. Its code &amp;H416 shares primary &amp;H16 with
	''' gcPortuguese (&amp;H816).
	''' </summary>
	Public Const gcPortugueseBrazil As Short = &H416s 
	Public Const gcBulgarian As Short = &H402s 
	Public Const gcBurmese As Short = &H455s 
	Public Const gcByelorussianBelarusian As Short = &H423s 
	Public Const gcCatalan As Short = &H403s 
	' Hong Kong Special Administrative Region
	Public Const gcChineseHongKongSAR As Short = &HC04s 
	' Macau Special Administrative Region
	Public Const gcChineseMacauSAR As Short = &H1404s 
	''' <summary>
	''' Simplified (&amp;H804) and Traditional (&amp;H404) Chinese share primary &amp;H04. The Hong
	''' Kong (&amp;HC04), Singapore (&amp;H1004) and Macau (&amp;H1404) codes extend the same
	''' primary with sublanguages 3, 4 and 5.
	''' </summary>
	Public Const gcChineseSimplified As Short = &H804s 
	Public Const gcChineseSingapore As Short = &H1004s 
	Public Const gcChineseTraditional As Short = &H404s 
	Public Const gcCroatian As Short = &H41As 
	Public Const gcCzech As Short = &H405s 
	Public Const gcDanish As Short = &H406s 
	Public Const gcDutch As Short = &H413s 
	''' <summary>
	''' The English regional codes all end in &amp;H09. For example, &amp;HC09 = 3 * &amp;H400 +
	''' &amp;H09 and &amp;H3409 = 13 * &amp;H400 + &amp;H09.
	''' </summary>
	Public Const gcEnglishAustralia As Short = &HC09s 
	Public Const gcEnglishBelize As Short = &H2809s 
	Public Const gcEnglishCanadian As Short = &H1009s 
	Public Const gcEnglishCaribbean As Short = &H2409s 
	Public Const gcEnglishIreland As Short = &H1809s 
	Public Const gcEnglishJamaica As Short = &H2009s 
	Public Const gcEnglishNewZealand As Short = &H1409s 
	Public Const gcEnglishPhilippines As Short = &H3409s 
	Public Const gcEnglishSouthAfrica As Short = &H1C09s 
	Public Const gcEnglishTrinidad As Short = &H2C09s 
	Public Const gcEnglishUK As Short = &H809s 
	Public Const gcEnglishUS As Short = &H409s 
	Public Const gcEnglishZimbabwe As Short = &H3009s 
	Public Const gcEstonian As Short = &H425s 
	Public Const gcFaeroese As Short = &H438s
	Public Const gcFarsi As Short = &H429s
	Public Const gcFinnish As Short = &H40Bs 
	''' <summary>
	''' &amp;H40C is the base French code. Every French regional code below, and gcBelgianFrench and
	''' gcSwissFrench, keeps the low &amp;H0C and differs only in the &amp;H400 multiple.
	''' </summary>
	Public Const gcFrench As Short = &H40Cs 
	Public Const gcFrenchCameroon As Short = &H2C0Cs 
	Public Const gcFrenchCanadian As Short = &HC0Cs 
	Public Const gcFrenchCoteDIvoire As Short = &H300Cs 
	Public Const gcFrenchLuxembourg As Short = &H140Cs 
	Public Const gcFrenchMali As Short = &H340Cs 
	Public Const gcFrenchMonaco As Short = &H180Cs 
	Public Const gcFrenchReunion As Short = &H200Cs 
	Public Const gcFrenchSenegal As Short = &H280Cs 
	Public Const gcFrenchWestIndies As Short = &H1C0Cs 
	Public Const gcFrenchCongoDRC As Short = &H240Cs
	Public Const gcFrisianNetherlands As Short = &H462s
	Public Const gcGaelicIreland As Short = &H83Cs
	Public Const gcGaelicScotland As Short = &H43Cs
	Public Const gcGalician As Short = &H456s 
	Public Const gcGeorgian As Short = &H437s 
	Public Const gcGerman As Short = &H407s 
	''' <summary>
	''' German variants keep primary &amp;H07: Austria is 3 * &amp;H400 + &amp;H07, Luxembourg 4 *
	''' &amp;H400 + &amp;H07 and Liechtenstein 5 * &amp;H400 + &amp;H07, while gcSwissGerman uses
	''' sublanguage 2.
	''' </summary>
	Public Const gcGermanAustria As Short = &HC07s 
	Public Const gcGermanLiechtenstein As Short = &H1407s 
	Public Const gcGermanLuxembourg As Short = &H1007s 
	Public Const gcGreek As Short = &H408s 
	Public Const gcGujarati As Short = &H447s 
	Public Const gcHebrew As Short = &H40Ds
	Public Const gcHindi As Short = &H439s
	Public Const gcHungarian As Short = &H40Es 
	Public Const gcIcelandic As Short = &H40Fs 
	Public Const gcIndonesian As Short = &H421s 
	Public Const gcItalian As Short = &H410s 
	Public Const gcJapanese As Short = &H411s 
	Public Const gcKannada As Short = &H44Bs
	Public Const gcKashmiri As Short = &H460s
	Public Const gcKazakh As Short = &H43Fs
	Public Const gcKhmer As Short = &H453s
	Public Const gcKirghiz As Short = &H440s
	Public Const gcKonkani As Short = &H457s 
	Public Const gcKorean As Short = &H412s 
	Public Const gcLao As Short = &H454s 
	Public Const gcLatvian As Short = &H426s
	Public Const gcLithuanian As Short = &H427s
	Public Const gcFYROMacedonian As Short = &H42Fs 
	Public Const gcMalayalam As Short = &H44Cs
	Public Const gcMalayBruneiDarussalam As Short = &H83Es 
	Public Const gcMalaysian As Short = &H43Es 
	Public Const gcMaltese As Short = &H43As
	Public Const gcManipuri As Short = &H458s 
	Public Const gcMarathi As Short = &H44Es
	Public Const gcMongolian As Short = &H450s 
	Public Const gcNepali As Short = &H461s 
	''' <summary>
	''' Bokmol (&amp;H414) and Nynorsk (&amp;H814) share primary &amp;H14 and are told apart only by
	''' sublanguage 1 versus 2.
	''' </summary>
	Public Const gcNorwegianBokmol As Short = &H414s 
	Public Const gcNorwegianNynorsk As Short = &H814s 
	Public Const gcOriya As Short = &H448s 
	Public Const gcPolish As Short = &H415s 
	Public Const gcPortuguese As Short = &H816s 
	Public Const gcPunjabi As Short = &H446s
	Public Const gcRhaetoRomanic As Short = &H417s
	Public Const gcRomanian As Short = &H418s 
	Public Const gcRomanianMoldova As Short = &H818s 
	Public Const gcRussian As Short = &H419s 
	Public Const gcRussianMoldova As Short = &H819s 
	Public Const gcSamiLappish As Short = &H43Bs 
	Public Const gcSanskrit As Short = &H44Fs 
	''' <summary>
	''' &amp;HC1A and gcSerbianLatin's &amp;H81A share the low ten bits &amp;H1A with gcCroatian
	''' (&amp;H41A); only the sublanguage, 3, 2 or 1, separates the three.
	''' </summary>
	Public Const gcSerbianCyrillic As Short = &HC1As
	Public Const gcSerbianLatin As Short = &H81As
	''' <summary>
	''' gcSutu holds this same &amp;H430, so a lookup of &amp;H430 can yield only one of the two
	''' names; the Select Case below returns this one because it is tested first.
	''' </summary>
	Public Const gcSesotho As Short = &H430s
	Public Const gcSindhi As Short = &H459s 
	Public Const gcSlovak As Short = &H41Bs
	Public Const gcSlovenian As Short = &H424s
	Public Const gcSorbian As Short = &H42Es 
	Public Const gcSpanishTraditional As Short = &H40As 
	Public Const gcSpanishArgentina As Short = &H2C0As 
	''' <summary>
	''' The Spanish regional codes reach the highest sublanguages in the module, up to 20 for
	''' gcSpanishPuertoRico, yet &amp;H500A is still well below &amp;H8000, so every value stays a
	''' positive Short.
	''' </summary>
	Public Const gcSpanishBolivia As Short = &H400As 
	Public Const gcSpanishChile As Short = &H340As 
	Public Const gcSpanishColombia As Short = &H240As 
	Public Const gcSpanishCostaRica As Short = &H140As 
	Public Const gcSpanishDominicanRepublic As Short = &H1C0As 
	Public Const gcSpanishEcuador As Short = &H300As 
	Public Const gcSpanishElSalvador As Short = &H440As 
	Public Const gcSpanishGuatemala As Short = &H100As 
	Public Const gcSpanishHonduras As Short = &H480As 
	Public Const gcSpanishNicaragua As Short = &H4C0As 
	Public Const gcSpanishPanama As Short = &H180As 
	Public Const gcSpanishParaguay As Short = &H3C0As 
	Public Const gcSpanishPeru As Short = &H280As 
	''' <summary>
	''' &amp;H500A = 20 * &amp;H400 + &amp;H0A, the largest code in the module.
	''' </summary>
	Public Const gcSpanishPuertoRico As Short = &H500As 
	''' <summary>
	''' Traditional (&amp;H40A) and modern sort (&amp;HC0A) Spanish share primary &amp;H0A and
	''' differ as sublanguage 1 versus 3, so code that groups by the low ten bits treats them as one
	''' language.
	''' </summary>
	Public Const gcSpanishSpainModernSort As Short = &HC0As 
	Public Const gcSpanishUruguay As Short = &H380As 
	Public Const gcSpanishVenezuela As Short = &H200As 
	''' <summary>
	''' Same value as gcSesotho, which is why GetLanguageList does not add this constant and
	''' GetLanguageName never reaches its Case for it.
	''' </summary>
	Public Const gcSutu As Short = &H430s 
	Public Const gcSwahili As Short = &H441s
	Public Const gcSwedish As Short = &H41Ds 
	Public Const gcSwedishFinland As Short = &H81Ds 
	''' <summary>
	''' &amp;H100C = 4 * &amp;H400 + &amp;H0C, which keeps French's primary &amp;H0C even though the
	''' constant is grouped with the Swiss names.
	''' </summary>
	Public Const gcSwissFrench As Short = &H100Cs
	Public Const gcSwissGerman As Short = &H807s
	Public Const gcSwissItalian As Short = &H810s
	Public Const gcTajik As Short = &H428s
	Public Const gcTamil As Short = &H449s
	Public Const gcTatar As Short = &H444s 
	Public Const gcTelugu As Short = &H44As
	Public Const gcThai As Short = &H41Es 
	Public Const gcTibetan As Short = &H451s
	Public Const gcTsonga As Short = &H431s
	Public Const gcTswana As Short = &H432s
	Public Const gcTurkish As Short = &H41Fs 
	Public Const gcTurkmen As Short = &H442s
	Public Const gcUkrainian As Short = &H422s 
	Public Const gcUrdu As Short = &H420s
	''' <summary>
	''' The Uzbek script variants share primary &amp;H43: Latin is sublanguage 1 (&amp;H443) and
	''' Cyrillic sublanguage 2 (&amp;H843).
	''' </summary>
	Public Const gcUzbekCyrillic As Short = &H843s
	Public Const gcUzbekLatin As Short = &H443s
	Public Const gcVenda As Short = &H433s
	Public Const gcVietnamese As Short = &H42As
	Public Const gcWelsh As Short = &H452s 
	Public Const gcXhosa As Short = &H434s
	''' <summary>
	''' Adding a language takes four matching edits: a code constant here, a gcsz name constant, an
	''' Add in GetLanguageList and a Case in GetLanguageName. The functions have no loop that links
	''' the two constant blocks, so a missed edit shows up only as a missing list item or an
	''' unmatched code.
	''' </summary>
	Public Const gcZulu As Short = &H435s 
	
	' this is the text version of the language identifiers
	' these exist because of localisation
	
	Public Const gcszAfrikaans As String = "Afrikaans"
	Public Const gcszAlbanian As String = "Albanian"
	Public Const gcszArabic As String = "Arabic"
	Public Const gcszArabicAlgeria As String = "Arabic Algeria"
	Public Const gcszArabicBahrain As String = "Arabic Bahrain"
	Public Const gcszArabicEgypt As String = "Arabic Egypt"
	Public Const gcszArabicIraq As String = "Arabic Iraq"
	Public Const gcszArabicJordan As String = "Arabic Jordan"
	Public Const gcszArabicKuwait As String = "Arabic Kuwait"
	Public Const gcszArabicLebanon As String = "Arabic Lebanon"
	Public Const gcszArabicLibya As String = "Arabic Libya"
	Public Const gcszArabicMorocco As String = "Arabic Morocco"
	Public Const gcszArabicOman As String = "Arabic Oman"
	Public Const gcszArabicQatar As String = "Arabic Qatar"
	''' <summary>
	''' GetLanguageName does not return this text, because its Case for gcArabicSaudiArabia shares
	''' &amp;H401 with the earlier gcArabic Case.
	''' </summary>
	Public Const gcszArabicSaudiArabia As String = "Arabic Saudi Arabia"
	Public Const gcszArabicSyria As String = "Arabic Syria"
	Public Const gcszArabicTunisia As String = "Arabic Tunisia"
	''' <summary>
	''' The punctuation here differs from gcszEnglishUK and gcszEnglishUS, which end in a period, so
	''' code that compares these strings must match them exactly.
	''' </summary>
	Public Const gcszArabicUAE As String = "Arabic U.A.E"
	Public Const gcszArabicYemen As String = "Arabic Yemen"
	Public Const gcszArmenian As String = "Armenian"
	Public Const gcszAssamese As String = "Assamese"
	Public Const gcszAzeriCyrillic As String = "Azeri Cyrillic"
	Public Const gcszAzeriLatin As String = "Azeri Latin"
	Public Const gcszBasque As String = "Basque"
	Public Const gcszBelgianDutch As String = "Belgian Dutch"
	Public Const gcszBelgianFrench As String = "Belgian French"
	Public Const gcszBengali As String = "Bengali"
	Public Const gcszPortugueseBrazil As String = "Portuguese (Brazil)"
	Public Const gcszBulgarian As String = "Bulgarian"
	Public Const gcszBurmese As String = "Burmese"
	Public Const gcszByelorussianBelarusian As String = "Byelorussian (Belarusian)"
	Public Const gcszCatalan As String = "Catalan"
	Public Const gcszChineseHongKongSAR As String = "Chinese Hong Kong SAR"
	Public Const gcszChineseMacauSAR As String = "Chinese Macau SAR"
	Public Const gcszChineseSimplified As String = "Chinese Simplified"
	Public Const gcszChineseSingapore As String = "Chinese Singapore"
	Public Const gcszChineseTraditional As String = "Chinese Traditional"
	Public Const gcszCroatian As String = "Croatian"
	Public Const gcszCzech As String = "Czech"
	Public Const gcszDanish As String = "Danish"
	Public Const gcszDutch As String = "Dutch"
	Public Const gcszEnglishAustralia As String = "English Australia"
	Public Const gcszEnglishBelize As String = "English Belize"
	Public Const gcszEnglishCanadian As String = "English Canadian"
	Public Const gcszEnglishCaribbean As String = "English Caribbean"
	Public Const gcszEnglishIreland As String = "English Ireland"
	Public Const gcszEnglishJamaica As String = "English Jamaica"
	Public Const gcszEnglishNewZealand As String = "English New Zealand"
	Public Const gcszEnglishPhilippines As String = "English Philippines"
	Public Const gcszEnglishSouthAfrica As String = "English South Africa"
	Public Const gcszEnglishTrinidad As String = "English Trinidad"
	Public Const gcszEnglishUK As String = "English U.K."
	Public Const gcszEnglishUS As String = "English U.S."
	Public Const gcszEnglishZimbabwe As String = "English Zimbabwe"
	Public Const gcszEstonian As String = "Estonian"
	Public Const gcszFaeroese As String = "Faeroese"
	Public Const gcszFarsi As String = "Farsi"
	Public Const gcszFinnish As String = "Finnish"
	Public Const gcszFrench As String = "French"
	Public Const gcszFrenchCameroon As String = "French Cameroon"
	Public Const gcszFrenchCanadian As String = "French Canadian"
	Public Const gcszFrenchCoteDIvoire As String = "French Cote d'Ivoire"
	Public Const gcszFrenchLuxembourg As String = "French Luxembourg"
	Public Const gcszFrenchMali As String = "French Mali"
	Public Const gcszFrenchMonaco As String = "French Monaco"
	Public Const gcszFrenchReunion As String = "French Reunion"
	Public Const gcszFrenchSenegal As String = "French Senegal"
	Public Const gcszFrenchWestIndies As String = "French West Indies"
	Public Const gcszFrenchCongoDRC As String = "French Congo (DRC)"
	Public Const gcszFrisianNetherlands As String = "Frisian Netherlands"
	Public Const gcszGaelicIreland As String = "Gaelic Ireland"
	Public Const gcszGaelicScotland As String = "Gaelic Scotland"
	Public Const gcszGalician As String = "Galician"
	Public Const gcszGeorgian As String = "Georgian"
	Public Const gcszGerman As String = "German"
	Public Const gcszGermanAustria As String = "German Austria"
	Public Const gcszGermanLiechtenstein As String = "German Liechtenstein"
	Public Const gcszGermanLuxembourg As String = "German Luxembourg"
	Public Const gcszGreek As String = "Greek"
	Public Const gcszGujarati As String = "Gujarati"
	Public Const gcszHebrew As String = "Hebrew"
	Public Const gcszHindi As String = "Hindi"
	Public Const gcszHungarian As String = "Hungarian"
	Public Const gcszIcelandic As String = "Icelandic"
	Public Const gcszIndonesian As String = "Indonesian"
	Public Const gcszItalian As String = "Italian"
	Public Const gcszJapanese As String = "Japanese"
	Public Const gcszKannada As String = "Kannada"
	Public Const gcszKashmiri As String = "Kashmiri"
	Public Const gcszKazakh As String = "Kazakh"
	Public Const gcszKhmer As String = "Khmer"
	Public Const gcszKirghiz As String = "Kirghiz"
	Public Const gcszKonkani As String = "Konkani"
	Public Const gcszKorean As String = "Korean"
	Public Const gcszLao As String = "Lao"
	Public Const gcszLatvian As String = "Latvian"
	Public Const gcszLithuanian As String = "Lithuanian"
	Public Const gcszFYROMacedonian As String = "FYRO Macedonian"
	Public Const gcszMalayalam As String = "Malayalam"
	Public Const gcszMalayBruneiDarussalam As String = "Malay Brunei Darussalam"
	Public Const gcszMalaysian As String = "Malaysian"
	Public Const gcszMaltese As String = "Maltese"
	Public Const gcszManipuri As String = "Manipuri"
	Public Const gcszMarathi As String = "Marathi"
	Public Const gcszMongolian As String = "Mongolian"
	Public Const gcszNepali As String = "Nepali"
	Public Const gcszNorwegianBokmol As String = "Norwegian Bokmol"
	Public Const gcszNorwegianNynorsk As String = "Norwegian Nynorsk"
	Public Const gcszOriya As String = "Oriya"
	Public Const gcszPolish As String = "Polish"
	Public Const gcszPortuguese As String = "Portuguese"
	Public Const gcszPunjabi As String = "Punjabi"
	Public Const gcszRhaetoRomanic As String = "Rhaeto-Romanic"
	Public Const gcszRomanian As String = "Romanian"
	Public Const gcszRomanianMoldova As String = "Romanian Moldova"
	Public Const gcszRussian As String = "Russian"
	Public Const gcszRussianMoldova As String = "Russian Moldova"
	Public Const gcszSamiLappish As String = "Sami Lappish"
	Public Const gcszSanskrit As String = "Sanskrit"
	Public Const gcszSerbianCyrillic As String = "Serbian Cyrillic"
	Public Const gcszSerbianLatin As String = "Serbian Latin"
	Public Const gcszSesotho As String = "Sesotho"
	Public Const gcszSindhi As String = "Sindhi"
	Public Const gcszSlovak As String = "Slovak"
	Public Const gcszSlovenian As String = "Slovenian"
	Public Const gcszSorbian As String = "Sorbian"
	Public Const gcszSpanishTraditional As String = "Spanish (Traditional)"
	Public Const gcszSpanishArgentina As String = "Spanish Argentina"
	Public Const gcszSpanishBolivia As String = "Spanish Bolivia"
	Public Const gcszSpanishChile As String = "Spanish Chile"
	Public Const gcszSpanishColombia As String = "Spanish Colombia"
	Public Const gcszSpanishCostaRica As String = "Spanish Costa Rica"
	Public Const gcszSpanishDominicanRepublic As String = "Spanish Dominican Republic"
	Public Const gcszSpanishEcuador As String = "Spanish Ecuador"
	Public Const gcszSpanishElSalvador As String = "Spanish El Salvador"
	Public Const gcszSpanishGuatemala As String = "Spanish Guatemala"
	Public Const gcszSpanishHonduras As String = "Spanish Honduras"
	Public Const gcszSpanishNicaragua As String = "Spanish Nicaragua"
	Public Const gcszSpanishPanama As String = "Spanish Panama"
	Public Const gcszSpanishParaguay As String = "Spanish Paraguay"
	Public Const gcszSpanishPeru As String = "Spanish Peru"
	Public Const gcszSpanishPuertoRico As String = "Spanish Puerto Rico"
	''' <summary>
	''' The parenthesised qualifiers here and in gcszSpanishTraditional are the only text that
	''' separates the two Spanish codes for Spain in a display list.
	''' </summary>
	Public Const gcszSpanishSpainModernSort As String = "Spanish Spain (Modern Sort)"
	Public Const gcszSpanishUruguay As String = "Spanish Uruguay"
	Public Const gcszSpanishVenezuela As String = "Spanish Venezuela"
	''' <summary>
	''' &amp;H430 resolves to gcszSesotho first in GetLanguageName, so this text is not produced by
	''' that function.
	''' </summary>
	Public Const gcszSutu As String = "Sutu"
	Public Const gcszSwahili As String = "Swahili"
	Public Const gcszSwedish As String = "Swedish"
	Public Const gcszSwedishFinland As String = "Swedish Finland"
	Public Const gcszSwissFrench As String = "Swiss French"
	Public Const gcszSwissGerman As String = "Swiss German"
	Public Const gcszSwissItalian As String = "Swiss Italian"
	Public Const gcszTajik As String = "Tajik"
	Public Const gcszTamil As String = "Tamil"
	Public Const gcszTatar As String = "Tatar"
	Public Const gcszTelugu As String = "Telugu"
	Public Const gcszThai As String = "Thai"
	Public Const gcszTibetan As String = "Tibetan"
	Public Const gcszTsonga As String = "Tsonga"
	Public Const gcszTswana As String = "Tswana"
	Public Const gcszTurkish As String = "Turkish"
	Public Const gcszTurkmen As String = "Turkmen"
	Public Const gcszUkrainian As String = "Ukrainian"
	Public Const gcszUrdu As String = "Urdu"
	Public Const gcszUzbekCyrillic As String = "Uzbek Cyrillic"
	Public Const gcszUzbekLatin As String = "Uzbek Latin"
	Public Const gcszVenda As String = "Venda"
	Public Const gcszVietnamese As String = "Vietnamese"
	Public Const gcszWelsh As String = "Welsh"
	Public Const gcszXhosa As String = "Xhosa"
	''' <summary>
	''' Last name constant; the count matches the code constants one for one.
	''' </summary>
	Public Const gcszZulu As String = "Zulu"
	
	''' <summary>
	''' Builds the result by adding the code constants one at a time, in a fixed sequence that sets
	''' the 1-based index order callers see. The two constants that duplicate another value are left
	''' out, so each distinct code appears exactly once across 169 items. Errors are suppressed by
	''' the On Error statement that follows, so a failed Add would be skipped silently rather than
	''' raised.
	''' </summary>
	Public Function GetLanguageList() As Collection
		
		
		' returns collection of the LANGID's (Short) supported by
		' .NET and these component
		' note that this list is taken from the MS Website
		
		On Error Resume Next
		
		' A new Collection is created on every call, so a caller may add or remove items without
		' affecting any other caller or a later call.
		Dim oCol As New Collection
		
		' Items are added without keys, so they can be read only by 1-based position or by For
		' Each, and each is stored as an Object holding a Short. Item 1 is &H436.
		oCol.Add(gcAfrikaans)
		oCol.Add(gcAlbanian)
		oCol.Add(gcArabic)
		oCol.Add(gcArabicAlgeria)
		oCol.Add(gcArabicBahrain)
		oCol.Add(gcArabicEgypt)
		oCol.Add(gcArabicIraq)
		oCol.Add(gcArabicJordan)
		oCol.Add(gcArabicKuwait)
		oCol.Add(gcArabicLebanon)
		oCol.Add(gcArabicLibya)
		oCol.Add(gcArabicMorocco)
		oCol.Add(gcArabicOman)
		oCol.Add(gcArabicQatar)
		' gcArabicSaudiArabia is not added between Qatar and Syria, because its value &H401 is
		' already in the list through gcArabic.
		oCol.Add(gcArabicSyria)
		oCol.Add(gcArabicTunisia)
		oCol.Add(gcArabicUAE)
		oCol.Add(gcArabicYemen)
		oCol.Add(gcArmenian)
		oCol.Add(gcAssamese)
		oCol.Add(gcAzeriCyrillic)
		oCol.Add(gcAzeriLatin)
		oCol.Add(gcBasque)
		oCol.Add(gcBelgianDutch)
		oCol.Add(gcBelgianFrench)
		oCol.Add(gcBengali)
		' Kept in the same position as its constant, so index order is not strictly alphabetical
		' by display name.
		oCol.Add(gcPortugueseBrazil)
		oCol.Add(gcBulgarian)
		oCol.Add(gcBurmese)
		oCol.Add(gcByelorussianBelarusian)
		oCol.Add(gcCatalan)
		oCol.Add(gcChineseHongKongSAR)
		oCol.Add(gcChineseMacauSAR)
		oCol.Add(gcChineseSimplified)
		oCol.Add(gcChineseSingapore)
		oCol.Add(gcChineseTraditional)
		oCol.Add(gcCroatian)
		oCol.Add(gcCzech)
		oCol.Add(gcDanish)
		oCol.Add(gcDutch)
		oCol.Add(gcEnglishAustralia)
		oCol.Add(gcEnglishBelize)
		oCol.Add(gcEnglishCanadian)
		oCol.Add(gcEnglishCaribbean)
		oCol.Add(gcEnglishIreland)
		oCol.Add(gcEnglishJamaica)
		oCol.Add(gcEnglishNewZealand)
		oCol.Add(gcEnglishPhilippines)
		oCol.Add(gcEnglishSouthAfrica)
		oCol.Add(gcEnglishTrinidad)
		oCol.Add(gcEnglishUK)
		oCol.Add(gcEnglishUS)
		oCol.Add(gcEnglishZimbabwe)
		oCol.Add(gcEstonian)
		oCol.Add(gcFaeroese)
		oCol.Add(gcFarsi)
		oCol.Add(gcFinnish)
		oCol.Add(gcFrench)
		oCol.Add(gcFrenchCameroon)
		oCol.Add(gcFrenchCanadian)
		oCol.Add(gcFrenchCoteDIvoire)
		oCol.Add(gcFrenchLuxembourg)
		oCol.Add(gcFrenchMali)
		oCol.Add(gcFrenchMonaco)
		oCol.Add(gcFrenchReunion)
		oCol.Add(gcFrenchSenegal)
		oCol.Add(gcFrenchWestIndies)
		oCol.Add(gcFrenchCongoDRC)
		oCol.Add(gcFrisianNetherlands)
		oCol.Add(gcGaelicIreland)
		oCol.Add(gcGaelicScotland)
		oCol.Add(gcGalician)
		oCol.Add(gcGeorgian)
		oCol.Add(gcGerman)
		oCol.Add(gcGermanAustria)
		oCol.Add(gcGermanLiechtenstein)
		oCol.Add(gcGermanLuxembourg)
		oCol.Add(gcGreek)
		oCol.Add(gcGujarati)
		oCol.Add(gcHebrew)
		oCol.Add(gcHindi)
		oCol.Add(gcHungarian)
		oCol.Add(gcIcelandic)
		oCol.Add(gcIndonesian)
		oCol.Add(gcItalian)
		oCol.Add(gcJapanese)
		oCol.Add(gcKannada)
		oCol.Add(gcKashmiri)
		oCol.Add(gcKazakh)
		oCol.Add(gcKhmer)
		oCol.Add(gcKirghiz)
		oCol.Add(gcKonkani)
		oCol.Add(gcKorean)
		oCol.Add(gcLao)
		oCol.Add(gcLatvian)
		oCol.Add(gcLithuanian)
		' Placed among the L entries to match the constant order, even though its display name
		' starts with F.
		oCol.Add(gcFYROMacedonian)
		oCol.Add(gcMalayalam)
		oCol.Add(gcMalayBruneiDarussalam)
		oCol.Add(gcMalaysian)
		oCol.Add(gcMaltese)
		oCol.Add(gcManipuri)
		oCol.Add(gcMarathi)
		oCol.Add(gcMongolian)
		oCol.Add(gcNepali)
		oCol.Add(gcNorwegianBokmol)
		oCol.Add(gcNorwegianNynorsk)
		oCol.Add(gcOriya)
		oCol.Add(gcPolish)
		oCol.Add(gcPortuguese)
		oCol.Add(gcPunjabi)
		oCol.Add(gcRhaetoRomanic)
		oCol.Add(gcRomanian)
		oCol.Add(gcRomanianMoldova)
		oCol.Add(gcRussian)
		oCol.Add(gcRussianMoldova)
		oCol.Add(gcSamiLappish)
		oCol.Add(gcSanskrit)
		oCol.Add(gcSerbianCyrillic)
		oCol.Add(gcSerbianLatin)
		' &H430 enters the list here through gcSesotho; gcSutu is left out further down so that
		' the code is not listed twice.
		oCol.Add(gcSesotho)
		oCol.Add(gcSindhi)
		oCol.Add(gcSlovak)
		oCol.Add(gcSlovenian)
		oCol.Add(gcSorbian)
		oCol.Add(gcSpanishTraditional)
		oCol.Add(gcSpanishArgentina)
		oCol.Add(gcSpanishBolivia)
		oCol.Add(gcSpanishChile)
		oCol.Add(gcSpanishColombia)
		oCol.Add(gcSpanishCostaRica)
		oCol.Add(gcSpanishDominicanRepublic)
		oCol.Add(gcSpanishEcuador)
		oCol.Add(gcSpanishElSalvador)
		oCol.Add(gcSpanishGuatemala)
		oCol.Add(gcSpanishHonduras)
		oCol.Add(gcSpanishNicaragua)
		oCol.Add(gcSpanishPanama)
		oCol.Add(gcSpanishParaguay)
		oCol.Add(gcSpanishPeru)
		oCol.Add(gcSpanishPuertoRico)
		oCol.Add(gcSpanishSpainModernSort)
		oCol.Add(gcSpanishUruguay)
		' gcSutu would come between Venezuela and Swahili alphabetically but is not added, because
		' its value duplicates gcSesotho's.
		oCol.Add(gcSpanishVenezuela)
		oCol.Add(gcSwahili)
		oCol.Add(gcSwedish)
		oCol.Add(gcSwedishFinland)
		oCol.Add(gcSwissFrench)
		oCol.Add(gcSwissGerman)
		oCol.Add(gcSwissItalian)
		oCol.Add(gcTajik)
		oCol.Add(gcTamil)
		oCol.Add(gcTatar)
		oCol.Add(gcTelugu)
		oCol.Add(gcThai)
		oCol.Add(gcTibetan)
		oCol.Add(gcTsonga)
		oCol.Add(gcTswana)
		oCol.Add(gcTurkish)
		oCol.Add(gcTurkmen)
		oCol.Add(gcUkrainian)
		oCol.Add(gcUrdu)
		oCol.Add(gcUzbekCyrillic)
		oCol.Add(gcUzbekLatin)
		oCol.Add(gcVenda)
		oCol.Add(gcVietnamese)
		oCol.Add(gcWelsh)
		oCol.Add(gcXhosa)
		' The 169th and last item.
		oCol.Add(gcZulu)
		
		' The function's return value now holds its own reference to the collection, so the caller
		' receives the fully built list.
		GetLanguageList = oCol
		' Clearing the local variable releases only this reference; the collection already
		' assigned as the return value stays reachable by the caller.
		oCol = Nothing
		
	End Function
	
	''' <summary>
	''' Matches lID against each code constant and returns the paired name; for example &amp;H409
	''' gives "English U.S." and &amp;H1409 gives "English New Zealand". A value with no Case, such
	''' as 0 or any negative number, leaves the return value unassigned, so the function returns
	''' Nothing for String. Items from GetLanguageList arrive as Object holding a Short, and with
	''' Option Strict Off they convert implicitly to this Integer parameter.
	''' </summary>
	Public Function GetLanguageName(ByVal lID As Integer) As String
		
		' Any runtime error is ignored and execution moves on, so this function does not throw to
		' its caller; the result is whatever name was assigned before the error, or Nothing.
		On Error Resume Next
		
		' Each Short constant widens to Integer for the comparison, so positive codes compare by
		' plain numeric value. Cases are tested top to bottom and the first match wins, which
		' matters only for the two shared values.
		Select Case lID
			' Every Case assigns the name constant with the same suffix as the code it tests;
			' keeping that pairing is what makes the lookup correct.
			Case gcAfrikaans
				GetLanguageName = gcszAfrikaans
			Case gcAlbanian
				GetLanguageName = gcszAlbanian
			' Because this Case comes before gcArabicSaudiArabia, &H401 returns "Arabic"; moving
			' the Saudi Arabia Case above this one would change the name returned for that code.
			Case gcArabic
				GetLanguageName = gcszArabic
			Case gcArabicAlgeria
				GetLanguageName = gcszArabicAlgeria
			Case gcArabicBahrain
				GetLanguageName = gcszArabicBahrain
			Case gcArabicEgypt
				GetLanguageName = gcszArabicEgypt
			Case gcArabicIraq
				GetLanguageName = gcszArabicIraq
			Case gcArabicJordan
				GetLanguageName = gcszArabicJordan
			Case gcArabicKuwait
				GetLanguageName = gcszArabicKuwait
			Case gcArabicLebanon
				GetLanguageName = gcszArabicLebanon
			Case gcArabicLibya
				GetLanguageName = gcszArabicLibya
			Case gcArabicMorocco
				GetLanguageName = gcszArabicMorocco
			Case gcArabicOman
				GetLanguageName = gcszArabicOman
			Case gcArabicQatar
				GetLanguageName = gcszArabicQatar
			' Only values not matched by an earlier Case get here; &H401 has already matched
			' gcArabic above.
			Case gcArabicSaudiArabia
				GetLanguageName = gcszArabicSaudiArabia
			Case gcArabicSyria
				GetLanguageName = gcszArabicSyria
			Case gcArabicTunisia
				GetLanguageName = gcszArabicTunisia
			Case gcArabicUAE
				GetLanguageName = gcszArabicUAE
			Case gcArabicYemen
				GetLanguageName = gcszArabicYemen
			Case gcArmenian
				GetLanguageName = gcszArmenian
			Case gcAssamese
				GetLanguageName = gcszAssamese
			Case gcAzeriCyrillic
				GetLanguageName = gcszAzeriCyrillic
			Case gcAzeriLatin
				GetLanguageName = gcszAzeriLatin
			Case gcBasque
				GetLanguageName = gcszBasque
			Case gcBelgianDutch
				GetLanguageName = gcszBelgianDutch
			Case gcBelgianFrench
				GetLanguageName = gcszBelgianFrench
			Case gcBengali
				GetLanguageName = gcszBengali
			' &H416 returns "Portuguese (Brazil)" here and &H816 returns "Portuguese" through
			' gcPortuguese; the low ten bits alone cannot tell them apart.
			Case gcPortugueseBrazil
				GetLanguageName = gcszPortugueseBrazil
			Case gcBulgarian
				GetLanguageName = gcszBulgarian
			Case gcBurmese
				GetLanguageName = gcszBurmese
			Case gcByelorussianBelarusian
				GetLanguageName = gcszByelorussianBelarusian
			Case gcCatalan
				GetLanguageName = gcszCatalan
			Case gcChineseHongKongSAR
				GetLanguageName = gcszChineseHongKongSAR
			Case gcChineseMacauSAR
				GetLanguageName = gcszChineseMacauSAR
			Case gcChineseSimplified
				GetLanguageName = gcszChineseSimplified
			Case gcChineseSingapore
				GetLanguageName = gcszChineseSingapore
			Case gcChineseTraditional
				GetLanguageName = gcszChineseTraditional
			Case gcCroatian
				GetLanguageName = gcszCroatian
			Case gcCzech
				GetLanguageName = gcszCzech
			Case gcDanish
				GetLanguageName = gcszDanish
			Case gcDutch
				GetLanguageName = gcszDutch
			Case gcEnglishAustralia
				GetLanguageName = gcszEnglishAustralia
			Case gcEnglishBelize
				GetLanguageName = gcszEnglishBelize
			Case gcEnglishCanadian
				GetLanguageName = gcszEnglishCanadian
			Case gcEnglishCaribbean
				GetLanguageName = gcszEnglishCaribbean
			Case gcEnglishIreland
				GetLanguageName = gcszEnglishIreland
			Case gcEnglishJamaica
				GetLanguageName = gcszEnglishJamaica
			Case gcEnglishNewZealand
				GetLanguageName = gcszEnglishNewZealand
			Case gcEnglishPhilippines
				GetLanguageName = gcszEnglishPhilippines
			Case gcEnglishSouthAfrica
				GetLanguageName = gcszEnglishSouthAfrica
			Case gcEnglishTrinidad
				GetLanguageName = gcszEnglishTrinidad
			Case gcEnglishUK
				GetLanguageName = gcszEnglishUK
			Case gcEnglishUS
				GetLanguageName = gcszEnglishUS
			Case gcEnglishZimbabwe
				GetLanguageName = gcszEnglishZimbabwe
			Case gcEstonian
				GetLanguageName = gcszEstonian
			Case gcFaeroese
				GetLanguageName = gcszFaeroese
			Case gcFarsi
				GetLanguageName = gcszFarsi
			Case gcFinnish
				GetLanguageName = gcszFinnish
			Case gcFrench
				GetLanguageName = gcszFrench
			Case gcFrenchCameroon
				GetLanguageName = gcszFrenchCameroon
			Case gcFrenchCanadian
				GetLanguageName = gcszFrenchCanadian
			Case gcFrenchCoteDIvoire
				GetLanguageName = gcszFrenchCoteDIvoire
			Case gcFrenchLuxembourg
				GetLanguageName = gcszFrenchLuxembourg
			Case gcFrenchMali
				GetLanguageName = gcszFrenchMali
			Case gcFrenchMonaco
				GetLanguageName = gcszFrenchMonaco
			Case gcFrenchReunion
				GetLanguageName = gcszFrenchReunion
			Case gcFrenchSenegal
				GetLanguageName = gcszFrenchSenegal
			Case gcFrenchWestIndies
				GetLanguageName = gcszFrenchWestIndies
			Case gcFrenchCongoDRC
				GetLanguageName = gcszFrenchCongoDRC
			Case gcFrisianNetherlands
				GetLanguageName = gcszFrisianNetherlands
			Case gcGaelicIreland
				GetLanguageName = gcszGaelicIreland
			Case gcGaelicScotland
				GetLanguageName = gcszGaelicScotland
			Case gcGalician
				GetLanguageName = gcszGalician
			Case gcGeorgian
				GetLanguageName = gcszGeorgian
			Case gcGerman
				GetLanguageName = gcszGerman
			Case gcGermanAustria
				GetLanguageName = gcszGermanAustria
			Case gcGermanLiechtenstein
				GetLanguageName = gcszGermanLiechtenstein
			Case gcGermanLuxembourg
				GetLanguageName = gcszGermanLuxembourg
			Case gcGreek
				GetLanguageName = gcszGreek
			Case gcGujarati
				GetLanguageName = gcszGujarati
			Case gcHebrew
				GetLanguageName = gcszHebrew
			Case gcHindi
				GetLanguageName = gcszHindi
			Case gcHungarian
				GetLanguageName = gcszHungarian
			Case gcIcelandic
				GetLanguageName = gcszIcelandic
			Case gcIndonesian
				GetLanguageName = gcszIndonesian
			Case gcItalian
				GetLanguageName = gcszItalian
			Case gcJapanese
				GetLanguageName = gcszJapanese
			Case gcKannada
				GetLanguageName = gcszKannada
			Case gcKashmiri
				GetLanguageName = gcszKashmiri
			Case gcKazakh
				GetLanguageName = gcszKazakh
			Case gcKhmer
				GetLanguageName = gcszKhmer
			Case gcKirghiz
				GetLanguageName = gcszKirghiz
			Case gcKonkani
				GetLanguageName = gcszKonkani
			Case gcKorean
				GetLanguageName = gcszKorean
			Case gcLao
				GetLanguageName = gcszLao
			Case gcLatvian
				GetLanguageName = gcszLatvian
			Case gcLithuanian
				GetLanguageName = gcszLithuanian
			Case gcFYROMacedonian
				GetLanguageName = gcszFYROMacedonian
			Case gcMalayalam
				GetLanguageName = gcszMalayalam
			Case gcMalayBruneiDarussalam
				GetLanguageName = gcszMalayBruneiDarussalam
			Case gcMalaysian
				GetLanguageName = gcszMalaysian
			Case gcMaltese
				GetLanguageName = gcszMaltese
			Case gcManipuri
				GetLanguageName = gcszManipuri
			Case gcMarathi
				GetLanguageName = gcszMarathi
			Case gcMongolian
				GetLanguageName = gcszMongolian
			Case gcNepali
				GetLanguageName = gcszNepali
			Case gcNorwegianBokmol
				GetLanguageName = gcszNorwegianBokmol
			Case gcNorwegianNynorsk
				GetLanguageName = gcszNorwegianNynorsk
			Case gcOriya
				GetLanguageName = gcszOriya
			Case gcPolish
				GetLanguageName = gcszPolish
			Case gcPortuguese
				GetLanguageName = gcszPortuguese
			Case gcPunjabi
				GetLanguageName = gcszPunjabi
			Case gcRhaetoRomanic
				GetLanguageName = gcszRhaetoRomanic
			Case gcRomanian
				GetLanguageName = gcszRomanian
			Case gcRomanianMoldova
				GetLanguageName = gcszRomanianMoldova
			Case gcRussian
				GetLanguageName = gcszRussian
			Case gcRussianMoldova
				GetLanguageName = gcszRussianMoldova
			Case gcSamiLappish
				GetLanguageName = gcszSamiLappish
			Case gcSanskrit
				GetLanguageName = gcszSanskrit
			Case gcSerbianCyrillic
				GetLanguageName = gcszSerbianCyrillic
			Case gcSerbianLatin
				GetLanguageName = gcszSerbianLatin
			' &H430 stops at this Case, so the result is "Sesotho" and the later gcSutu Case is
			' not evaluated for that code.
			Case gcSesotho
				GetLanguageName = gcszSesotho
			Case gcSindhi
				GetLanguageName = gcszSindhi
			Case gcSlovak
				GetLanguageName = gcszSlovak
			Case gcSlovenian
				GetLanguageName = gcszSlovenian
			Case gcSorbian
				GetLanguageName = gcszSorbian
			Case gcSpanishTraditional
				GetLanguageName = gcszSpanishTraditional
			Case gcSpanishArgentina
				GetLanguageName = gcszSpanishArgentina
			Case gcSpanishBolivia
				GetLanguageName = gcszSpanishBolivia
			Case gcSpanishChile
				GetLanguageName = gcszSpanishChile
			Case gcSpanishColombia
				GetLanguageName = gcszSpanishColombia
			Case gcSpanishCostaRica
				GetLanguageName = gcszSpanishCostaRica
			Case gcSpanishDominicanRepublic
				GetLanguageName = gcszSpanishDominicanRepublic
			Case gcSpanishEcuador
				GetLanguageName = gcszSpanishEcuador
			Case gcSpanishElSalvador
				GetLanguageName = gcszSpanishElSalvador
			Case gcSpanishGuatemala
				GetLanguageName = gcszSpanishGuatemala
			Case gcSpanishHonduras
				GetLanguageName = gcszSpanishHonduras
			Case gcSpanishNicaragua
				GetLanguageName = gcszSpanishNicaragua
			Case gcSpanishPanama
				GetLanguageName = gcszSpanishPanama
			Case gcSpanishParaguay
				GetLanguageName = gcszSpanishParaguay
			Case gcSpanishPeru
				GetLanguageName = gcszSpanishPeru
			Case gcSpanishPuertoRico
				GetLanguageName = gcszSpanishPuertoRico
			' &HC0A returns the modern-sort name here, while &H40A returns the traditional one;
			' callers that need one entry per language must pick between them.
			Case gcSpanishSpainModernSort
				GetLanguageName = gcszSpanishSpainModernSort
			Case gcSpanishUruguay
				GetLanguageName = gcszSpanishUruguay
			Case gcSpanishVenezuela
				GetLanguageName = gcszSpanishVenezuela
			' Shares &H430 with gcSesotho, which is tested first, so this assignment does not run
			' for that code.
			Case gcSutu
				GetLanguageName = gcszSutu
			Case gcSwahili
				GetLanguageName = gcszSwahili
			Case gcSwedish
				GetLanguageName = gcszSwedish
			Case gcSwedishFinland
				GetLanguageName = gcszSwedishFinland
			Case gcSwissFrench
				GetLanguageName = gcszSwissFrench
			Case gcSwissGerman
				GetLanguageName = gcszSwissGerman
			Case gcSwissItalian
				GetLanguageName = gcszSwissItalian
			Case gcTajik
				GetLanguageName = gcszTajik
			Case gcTamil
				GetLanguageName = gcszTamil
			Case gcTatar
				GetLanguageName = gcszTatar
			Case gcTelugu
				GetLanguageName = gcszTelugu
			Case gcThai
				GetLanguageName = gcszThai
			Case gcTibetan
				GetLanguageName = gcszTibetan
			Case gcTsonga
				GetLanguageName = gcszTsonga
			Case gcTswana
				GetLanguageName = gcszTswana
			Case gcTurkish
				GetLanguageName = gcszTurkish
			Case gcTurkmen
				GetLanguageName = gcszTurkmen
			Case gcUkrainian
				GetLanguageName = gcszUkrainian
			Case gcUrdu
				GetLanguageName = gcszUrdu
			Case gcUzbekCyrillic
				GetLanguageName = gcszUzbekCyrillic
			Case gcUzbekLatin
				GetLanguageName = gcszUzbekLatin
			Case gcVenda
				GetLanguageName = gcszVenda
			Case gcVietnamese
				GetLanguageName = gcszVietnamese
			Case gcWelsh
				GetLanguageName = gcszWelsh
			Case gcXhosa
				GetLanguageName = gcszXhosa
			' Last Case; any lID that falls past it ends the Select without an assignment, and the
			' function returns Nothing.
			Case gcZulu
				GetLanguageName = gcszZulu
		End Select
		
	End Function
End Module
