namespace Belnotor.Applications.PMplus.Common {
    using System;
    
    
    /// <summary>
    ///   Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    /// </summary>
    // Diese Klasse wurde von der StronglyTypedResourceBuilder automatisch generiert
    // -Klasse über ein Tool wie ResGen oder Visual Studio automatisch generiert.
    // Um Änderungen vorzunehmen, bearbeiten Sie die .ResX-Datei und führen Sie dann ResGen
    // mit der /str-Option erneut aus, oder Sie erstellen Ihr VS-Projekt neu.
    internal partial class StringResDE {

        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " [Aktuelle Auswahl]" ähnelt.
        /// </summary>
        internal static string str1103 {
            get {
                return ResourceManager.GetString("str1103", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " [Einstellung]" ähnelt.
        /// </summary>
        internal static string str1104 {
            get {
                return ResourceManager.GetString("str1104", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos;%&apos; ist kein gültiger [ListOfProperty]" ähnelt.
        /// </summary>
        internal static string str1105 {
            get {
                return ResourceManager.GetString("str1105", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Position %Position% im Strukturteilbaum benötigt einen Inhalt." ähnelt.
        /// </summary>
        internal static string str1108 {
            get {
                return ResourceManager.GetString("str1108", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Der Struktureditor benötigt einen Inhalt." ähnelt.
        /// </summary>
        internal static string str1109 {
            get {
                return ResourceManager.GetString("str1109", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Benutzeroberfläche fordert einen Variantencode" ähnelt.
        /// </summary>
        internal static string str1110 {
            get {
                return ResourceManager.GetString("str1110", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Eine Position im Strukturteilbaum benötigt einen Inhalt." ähnelt.
        /// </summary>
        internal static string str1111 {
            get {
                return ResourceManager.GetString("str1111", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Position %Position% unterhalb der markierten Position " ähnelt.
        /// </summary>
        internal static string str1112 {
            get {
                return ResourceManager.GetString("str1112", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wurde ohne Änderungen gespeichert." ähnelt.
        /// </summary>
        internal static string str1113 {
            get {
                return ResourceManager.GetString("str1113", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " nicht gelöscht werden kann." ähnelt.
        /// </summary>
        internal static string str1114 {
            get {
                return ResourceManager.GetString("str1114", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "+ Kopieren temporärer PreiswertDaten" ähnelt.
        /// </summary>
        internal static string str1115 {
            get {
                return ResourceManager.GetString("str1115", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "+ Kopieren von nicht mehr aktualisierten PreiswertDaten" ähnelt.
        /// </summary>
        internal static string str1116 {
            get {
                return ResourceManager.GetString("str1116", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " gelöscht." ähnelt.
        /// </summary>
        internal static string str1117 {
            get {
                return ResourceManager.GetString("str1117", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " geändert." ähnelt.
        /// </summary>
        internal static string str1118 {
            get {
                return ResourceManager.GetString("str1118", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " gespeichert." ähnelt.
        /// </summary>
        internal static string str1119 {
            get {
                return ResourceManager.GetString("str1119", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wurde am Server gelöscht." ähnelt.
        /// </summary>
        internal static string str1120 {
            get {
                return ResourceManager.GetString("str1120", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wurde am Server verändert." ähnelt.
        /// </summary>
        internal static string str1121 {
            get {
                return ResourceManager.GetString("str1121", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wurde noch nicht am Server gespeichert." ähnelt.
        /// </summary>
        internal static string str1126 {
            get {
                return ResourceManager.GetString("str1126", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Bitte den Login durchführen!" ähnelt.
        /// </summary>
        internal static string str1127 {
            get {
                return ResourceManager.GetString("str1127", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die temporären PreiswertDaten müssen 
        ///verworfen werden. Fortfahren?" ähnelt.
        /// </summary>
        internal static string str1128 {
            get {
                return ResourceManager.GetString("str1128", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Server %1 auf Port %2: keine Verbindung möglich!" ähnelt.
        /// </summary>
        internal static string str1129 {
            get {
                return ResourceManager.GetString("str1129", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Login am Server nicht möglich: %1 !" ähnelt.
        /// </summary>
        internal static string str1130 {
            get {
                return ResourceManager.GetString("str1130", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Der Login wurde erfolgreich durchgeführt." ähnelt.
        /// </summary>
        internal static string str1131 {
            get {
                return ResourceManager.GetString("str1131", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die temporären PreiswertDaten wurden aufgefrischt." ähnelt.
        /// </summary>
        internal static string str1132 {
            get {
                return ResourceManager.GetString("str1132", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Nacharbeit notwendig.
        ///&apos;%1&apos; wird am Server nicht mehr gefunden.
        ///&apos;%2&apos; wird am Server mit der Refcode &apos;&lt;server&gt;&apos; und den Attributen" ähnelt.
        /// </summary>
        internal static string str1133 {
            get {
                return ResourceManager.GetString("str1133", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Server %1 auf Port %2: PreiswertDaten holen OK!" ähnelt.
        /// </summary>
        internal static string str1134 {
            get {
                return ResourceManager.GetString("str1134", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Server %1 auf Port %2: PreiswertDaten holen ABGEBROCHEN!" ähnelt.
        /// </summary>
        internal static string str1135 {
            get {
                return ResourceManager.GetString("str1135", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Datei &apos;%&apos; nicht verarbeitbar: Eine der Überschriften Current Price, New Price, PDM ID, Project Number oder Part Number wurde nicht gefunden." ähnelt.
        /// </summary>
        internal static string str1136 {
            get {
                return ResourceManager.GetString("str1136", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Datei &apos;%1&apos; nicht verarbeitbar: Spalte &apos;%2&apos; enthaelt einen ungueltigen Preis." ähnelt.
        /// </summary>
        internal static string str1137 {
            get {
                return ResourceManager.GetString("str1137", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Datei &apos;%1&apos; nicht verarbeitbar: Einlesen abgebrochen." ähnelt.
        /// </summary>
        internal static string str1138 {
            get {
                return ResourceManager.GetString("str1138", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Datei &apos;%1&apos; nicht verarbeitbar." ähnelt.
        /// </summary>
        internal static string str1139 {
            get {
                return ResourceManager.GetString("str1139", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Datei &apos;%1&apos; mit %2 Einträgen erfolgreich verarbeitet." ähnelt.
        /// </summary>
        internal static string str1140 {
            get {
                return ResourceManager.GetString("str1140", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Eingelesene Preisverhandlung &apos;%&apos; wieder verworfen. Bitte beachten Sie den Errorlog!" ähnelt.
        /// </summary>
        internal static string str1141 {
            get {
                return ResourceManager.GetString("str1141", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Datei &apos;%1&apos; wird eingelesen..." ähnelt.
        /// </summary>
        internal static string str1142 {
            get {
                return ResourceManager.GetString("str1142", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Eine Kopie der Teilestammdaten-Datei wird auf dem Server erstellt..." ähnelt.
        /// </summary>
        internal static string str1143 {
            get {
                return ResourceManager.GetString("str1143", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Teilestammdaten werden eingelesen..." ähnelt.
        /// </summary>
        internal static string str1144 {
            get {
                return ResourceManager.GetString("str1144", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Preisdatei wird in die temporären PreiswertDaten übernommen..." ähnelt.
        /// </summary>
        internal static string str1145 {
            get {
                return ResourceManager.GetString("str1145", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Datei enthält keine validen Preise." ähnelt.
        /// </summary>
        internal static string str1146 {
            get {
                return ResourceManager.GetString("str1146", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Anzahl der Änderungen: %1" ähnelt.
        /// </summary>
        internal static string str1154 {
            get {
                return ResourceManager.GetString("str1154", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Anzahl der Änderungen: %1, Anzahl der verworfenen Änderungen: %2" ähnelt.
        /// </summary>
        internal static string str1155 {
            get {
                return ResourceManager.GetString("str1155", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "nach &apos;&lt;refcode&gt;&apos; im Typen-Baum" ähnelt.
        /// </summary>
        internal static string str1156 {
            get {
                return ResourceManager.GetString("str1156", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das alte Produktkonfigurationsobjekt mit den Änderungen&apos;" ähnelt.
        /// </summary>
        internal static string str1159 {
            get {
                return ResourceManager.GetString("str1159", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das neue Produktkonfigurationsobjekt mit Varianten&apos;" ähnelt.
        /// </summary>
        internal static string str1160 {
            get {
                return ResourceManager.GetString("str1160", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird am Server verbucht..." ähnelt.
        /// </summary>
        internal static string str1161 {
            get {
                return ResourceManager.GetString("str1161", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird am Server auf den neuesten Stand gebracht..." ähnelt.
        /// </summary>
        internal static string str1162 {
            get {
                return ResourceManager.GetString("str1162", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " ist nicht zur Verarbeitung registriert." ähnelt.
        /// </summary>
        internal static string str1163 {
            get {
                return ResourceManager.GetString("str1163", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird berechnet..." ähnelt.
        /// </summary>
        internal static string str1171 {
            get {
                return ResourceManager.GetString("str1171", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird mit Preiswert abgeglichen..." ähnelt.
        /// </summary>
        internal static string str1172 {
            get {
                return ResourceManager.GetString("str1172", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird in der BASIS-Datenbank aktualisiert..." ähnelt.
        /// </summary>
        internal static string str1173 {
            get {
                return ResourceManager.GetString("str1173", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird im ERP-System importiert..." ähnelt.
        /// </summary>
        internal static string str1174 {
            get {
                return ResourceManager.GetString("str1174", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " auf Lieferanten-Daten prüfen..." ähnelt.
        /// </summary>
        internal static string str1175 {
            get {
                return ResourceManager.GetString("str1175", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " [Inaktiv]" ähnelt.
        /// </summary>
        internal static string str1176 {
            get {
                return ResourceManager.GetString("str1176", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Produktkonfiguration %1 muss geprüft werden." ähnelt.
        /// </summary>
        internal static string str1177 {
            get {
                return ResourceManager.GetString("str1177", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Produktkonfiguration %1 darf nicht bestellt werden." ähnelt.
        /// </summary>
        internal static string str1178 {
            get {
                return ResourceManager.GetString("str1178", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Produktkonfiguration %1 darf nicht bestellt werden, wenn die Produktkonfiguration %2 die letzte Änderung an der Struktur oder den Stammdaten der enthaltenen Teile enthält" ähnelt.
        /// </summary>
        internal static string str1179 {
            get {
                return ResourceManager.GetString("str1179", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " auf Hersteller-Daten prüfen..." ähnelt.
        /// </summary>
        internal static string str1180 {
            get {
                return ResourceManager.GetString("str1180", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird mit Preiswert abgeglichen, Setzen von tempPreis..." ähnelt.
        /// </summary>
        internal static string str1181 {
            get {
                return ResourceManager.GetString("str1181", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird in der BASIS-Datenbank aktualisiert, Setzten von tempPreis..." ähnelt.
        /// </summary>
        internal static string str1182 {
            get {
                return ResourceManager.GetString("str1182", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " [Temporäre Preisvereinbarung]" ähnelt.
        /// </summary>
        internal static string str1189 {
            get {
                return ResourceManager.GetString("str1189", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " ist ein nicht im Strukturteilbaum vorhandener Hersteller." ähnelt.
        /// </summary>
        internal static string str1190 {
            get {
                return ResourceManager.GetString("str1190", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " muss vor dem Einspielen an Hersteller zurückmigriert werden." ähnelt.
        /// </summary>
        internal static string str1191 {
            get {
                return ResourceManager.GetString("str1191", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " unzulässiges Attribut &apos;User-/Produktkonfigurations-Objekt&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1192 {
            get {
                return ResourceManager.GetString("str1192", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird geöffnet..." ähnelt.
        /// </summary>
        internal static string str1193 {
            get {
                return ResourceManager.GetString("str1193", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " gehört dem Benutzer %1. Bitte wählen Sie \&quot;rückgängig\&quot;, wenn Sie den Variantenziffercode von \&quot;%2\&quot; verwenden möchten!" ähnelt.
        /// </summary>
        internal static string str1194 {
            get {
                return ResourceManager.GetString("str1194", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " - wirklich rückgängig machen?" ähnelt.
        /// </summary>
        internal static string str1195 {
            get {
                return ResourceManager.GetString("str1195", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " ist nicht zur Verarbeitung freigegeben." ähnelt.
        /// </summary>
        internal static string str1196 {
            get {
                return ResourceManager.GetString("str1196", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird gegen DA-Projektdaten aktualisiert..." ähnelt.
        /// </summary>
        internal static string str1197 {
            get {
                return ResourceManager.GetString("str1197", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "[Preisanfrage]" ähnelt.
        /// </summary>
        internal static string str1198 {
            get {
                return ResourceManager.GetString("str1198", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "[Schnellanfrage]" ähnelt.
        /// </summary>
        internal static string str1199 {
            get {
                return ResourceManager.GetString("str1199", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " Änderungen am Teilestamm oder an der Struktur vorgenommen?" ähnelt.
        /// </summary>
        internal static string str1200 {
            get {
                return ResourceManager.GetString("str1200", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " prüfen ..." ähnelt.
        /// </summary>
        internal static string str1201 {
            get {
                return ResourceManager.GetString("str1201", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " ist nicht als Varianten bearbeitet gekennzeichnet !" ähnelt.
        /// </summary>
        internal static string str1202 {
            get {
                return ResourceManager.GetString("str1202", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " ist nicht als Baureihe Y gekennzeichnet !" ähnelt.
        /// </summary>
        internal static string str1203 {
            get {
                return ResourceManager.GetString("str1203", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " hat einen ungültigen Status für Variantencode-Anfrage !" ähnelt.
        /// </summary>
        internal static string str1204 {
            get {
                return ResourceManager.GetString("str1204", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " enthält die Position " ähnelt.
        /// </summary>
        internal static string str1205 {
            get {
                return ResourceManager.GetString("str1205", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " enthält " ähnelt.
        /// </summary>
        internal static string str1206 {
            get {
                return ResourceManager.GetString("str1206", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " unzulässig oder bereits stillgelegt in den Attributen " ähnelt.
        /// </summary>
        internal static string str1207 {
            get {
                return ResourceManager.GetString("str1207", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "(Grundpreis von Baureihe Y wird " ähnelt.
        /// </summary>
        internal static string str1209 {
            get {
                return ResourceManager.GetString("str1209", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "-Bestellung im COSMOS-Release : " ähnelt.
        /// </summary>
        internal static string str1210 {
            get {
                return ResourceManager.GetString("str1210", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "-Eintrag gefunden.  " ähnelt.
        /// </summary>
        internal static string str1211 {
            get {
                return ResourceManager.GetString("str1211", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " im COSMOS-Release" ähnelt.
        /// </summary>
        internal static string str1212 {
            get {
                return ResourceManager.GetString("str1212", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " üüüüüùùééèè&apos;&apos;° _-:;!§$%&amp;/()=&lt;&gt;Ö[]´`.,#+* äùé1234567890'" ähnelt.
        /// </summary>
        internal static string str1213 {
            get {
                return ResourceManager.GetString("str1213", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird am Server verbucht..." ähnelt.
        /// </summary>
        internal static string str1214 {
            get {
                return ResourceManager.GetString("str1214", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " wird am Server auf den neuesten Stand gebracht..." ähnelt.
        /// </summary>
        internal static string str1215 {
            get {
                return ResourceManager.GetString("str1215", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " [Häufige Optionen]" ähnelt.
        /// </summary>
        internal static string str1216 {
            get {
                return ResourceManager.GetString("str1216", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " Bestellähnlicher Name des Strukturteilbaumeintrags" ähnelt.
        /// </summary>
        internal static string str1217 {
            get {
                return ResourceManager.GetString("str1217", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " im COSMOS-Release" ähnelt.
        /// </summary>
        internal static string str1218 {
            get {
                return ResourceManager.GetString("str1218", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " ist am Server nicht bekannt." ähnelt.
        /// </summary>
        internal static string str1219 {
            get {
                return ResourceManager.GetString("str1219", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Preisänderungsbetrag" ähnelt.
        /// </summary>
        internal static string str1220 {
            get {
                return ResourceManager.GetString("str1220", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Neuer Preis" ähnelt.
        /// </summary>
        internal static string str1221 {
            get {
                return ResourceManager.GetString("str1221", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&quot;&lt;Teileinfobereich einlesen&gt;..." ähnelt.
        /// </summary>
        internal static string str1222 {
            get {
                return ResourceManager.GetString("str1222", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " konnte nicht in Liste aufgenommen werden: Name wird von Komponente bereits benutzt!" ähnelt.
        /// </summary>
        internal static string str1228 {
            get {
                return ResourceManager.GetString("str1228", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " konnte nicht in Liste übernommen werden: Position wird von Komponente bereits benutzt!" ähnelt.
        /// </summary>
        internal static string str1229 {
            get {
                return ResourceManager.GetString("str1229", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; konnte nicht am Server gesucht werden!" ähnelt.
        /// </summary>
        internal static string str1231 {
            get {
                return ResourceManager.GetString("str1231", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " konnte nicht weitergegeben werden:" ähnelt.
        /// </summary>
        internal static string str1232 {
            get {
                return ResourceManager.GetString("str1232", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " konnte nicht zurückgezogen werden:" ähnelt.
        /// </summary>
        internal static string str1233 {
            get {
                return ResourceManager.GetString("str1233", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " muss vor dem Weitergeben an den Einkauf aktualisiert werden!" ähnelt.
        /// </summary>
        internal static string str1236 {
            get {
                return ResourceManager.GetString("str1236", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " müssen gegenüber dem aktuellen Stand erst aktualisiert werden. Wollen Sie fortfahren?" ähnelt.
        /// </summary>
        internal static string str1237 {
            get {
                return ResourceManager.GetString("str1237", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " muss geöffnet und gespeichert werden, um Ihre Preise verwenden zu können. Wollen Sie fortfahren?" ähnelt.
        /// </summary>
        internal static string str1238 {
            get {
                return ResourceManager.GetString("str1238", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " müssen geöffnet und gespeichert werden, um Ihre Preise verwenden zu können. Wollen Sie fortfahren?" ähnelt.
        /// </summary>
        internal static string str1239 {
            get {
                return ResourceManager.GetString("str1239", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Nicht mehr funktionsreife Anlagen-Details&gt;" ähnelt.
        /// </summary>
        internal static string str1242 {
            get {
                return ResourceManager.GetString("str1242", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Artikel-Details" ähnelt.
        /// </summary>
        internal static string str1243 {
            get {
                return ResourceManager.GetString("str1243", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Produktbezeichnung" ähnelt.
        /// </summary>
        internal static string str1244 {
            get {
                return ResourceManager.GetString("str1244", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Typenbezeichnung" ähnelt.
        /// </summary>
        internal static string str1245 {
            get {
                return ResourceManager.GetString("str1245", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Teileinfodatei" ähnelt.
        /// </summary>
        internal static string str1246 {
            get {
                return ResourceManager.GetString("str1246", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Es gibt keine Artikel-Details&gt;" ähnelt.
        /// </summary>
        internal static string str1247 {
            get {
                return ResourceManager.GetString("str1247", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge.
        /// </summary>
        internal static string str1248 {
            get {
                return ResourceManager.GetString("str1248", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge.
        /// </summary>
        internal static string str1249 {
            get {
                return ResourceManager.GetString("str1249", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "und" ähnelt.
        /// </summary>
        internal static string str1250 {
            get {
                return ResourceManager.GetString("str1250", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge.
        /// </summary>
        internal static string str1251 {
            get {
                return ResourceManager.GetString("str1251", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "ausgeblendete Felder" ähnelt.
        /// </summary>
        internal static string str1252 {
            get {
                return ResourceManager.GetString("str1252", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Baustufe" ähnelt.
        /// </summary>
        internal static string str1253 {
            get {
                return ResourceManager.GetString("str1253", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Benutzer" ähnelt.
        /// </summary>
        internal static string str1254 {
            get {
                return ResourceManager.GetString("str1254", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Bestellzustand" ähnelt.
        /// </summary>
        internal static string str1255 {
            get {
                return ResourceManager.GetString("str1255", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "COSMOS-Stand" ähnelt.
        /// </summary>
        internal static string str1256 {
            get {
                return ResourceManager.GetString("str1256", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Durchreichzustand" ähnelt.
        /// </summary>
        internal static string str1257 {
            get {
                return ResourceManager.GetString("str1257", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Eintrag" ähnelt.
        /// </summary>
        internal static string str1258 {
            get {
                return ResourceManager.GetString("str1258", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Es gibt keine ausgeblendeten Felder&gt;" ähnelt.
        /// </summary>
        internal static string str1259 {
            get {
                return ResourceManager.GetString("str1259", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Liste der ausgeblendeten Felder" ähnelt.
        /// </summary>
        internal static string str1260 {
            get {
                return ResourceManager.GetString("str1260", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Merkmale des Teilestamm-Eintrags" ähnelt.
        /// </summary>
        internal static string str1261 {
            get {
                return ResourceManager.GetString("str1261", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Name im Strukturteilbaum" ähnelt.
        /// </summary>
        internal static string str1262 {
            get {
                return ResourceManager.GetString("str1262", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Position" ähnelt.
        /// </summary>
        internal static string str1263 {
            get {
                return ResourceManager.GetString("str1263", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Position im Strukturteilbaum" ähnelt.
        /// </summary>
        internal static string str1264 {
            get {
                return ResourceManager.GetString("str1264", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Preisdokument" ähnelt.
        /// </summary>
        internal static string str1265 {
            get {
                return ResourceManager.GetString("str1265", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Refcode-Attribut" ähnelt.
        /// </summary>
        internal static string str1266 {
            get {
                return ResourceManager.GetString("str1266", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die " (Ursprünglicher Refcode eines Bauteils)" ähnelt.
        /// </summary>
        internal static string str1269 {
            get {
                return ResourceManager.GetString("str1269", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "?Refcode..." ähnelt.
        /// </summary>
        internal static string str1270 {
            get {
                return ResourceManager.GetString("str1270", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Leereintrag&gt;" ähnelt.
        /// </summary>
        internal static string str1271 {
            get {
                return ResourceManager.GetString("str1271", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Verbindung zum Server :&quot; %s%&quot;" ähnelt.
        /// </summary>
        internal static string str1272 {
            get {
                return ResourceManager.GetString("str1272", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "nach Refcode &apos;" ähnelt.
        /// </summary>
        internal static string str1273 {
            get {
                return ResourceManager.GetString("str1273", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "aktueller Baumstand" ähnelt.
        /// </summary>
        internal static string str1274 {
            get {
                return ResourceManager.GetString("str1274", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1275 {
            get {
                return ResourceManager.GetString("str1275", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; (Refcode der nächst höher strukturierten Komponente)&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1276 {
            get {
                return ResourceManager.GetString("str1276", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; (Gibt an, ob die Komponente im Strukturteilbaum zur Suchanfrage nach Attributinformationen passt)&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1277 {
            get {
                return ResourceManager.GetString("str1277", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; (Liste an Refcodes untergeordneter Komponenten)&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1278 {
            get {
                return ResourceManager.GetString("str1278", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; (Ist der Struktureintrag strukturiert? Y/N)&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1279 {
            get {
                return ResourceManager.GetString("str1279", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "bereits temporär im Strukturteilbaum vorhandener Hersteller" ähnelt.
        /// </summary>
        internal static string str1280 {
            get {
                return ResourceManager.GetString("str1280", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; (Typenbezeichnung)&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1281 {
            get {
                return ResourceManager.GetString("str1281", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; gefunden, aber am Server nicht mehr zu finden &apos;" ähnelt.
        /// </summary>
        internal static string str1282 {
            get {
                return ResourceManager.GetString("str1282", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;AngezeigterEintrag&gt;" ähnelt.
        /// </summary>
        internal static string str1283 {
            get {
                return ResourceManager.GetString("str1283", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Aktuelle Baustufe&gt;" ähnelt.
        /// </summary>
        internal static string str1284 {
            get {
                return ResourceManager.GetString("str1284", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Aktueller Eintrag im Strukturteilbaum&gt;" ähnelt.
        /// </summary>
        internal static string str1285 {
            get {
                return ResourceManager.GetString("str1285", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Aktueller Eintrag in Strukturteilebaum&gt;" ähnelt.
        /// </summary>
        internal static string str1286 {
            get {
                return ResourceManager.GetString("str1286", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Aktueller Eintrag im Teilestrukturbaum&gt;" ähnelt.
        /// </summary>
        internal static string str1287 {
            get {
                return ResourceManager.GetString("str1287", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Anzahl&gt;" ähnelt.
        /// </summary>
        internal static string str1288 {
            get {
                return ResourceManager.GetString("str1288", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Ausgelaufene Bitpreise&gt;" ähnelt.
        /// </summary>
        internal static string str1289 {
            get {
                return ResourceManager.GetString("str1289", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bisheriger Details&gt;" ähnelt.
        /// </summary>
        internal static string str1290 {
            get {
                return ResourceManager.GetString("str1290", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bisheriger Einkaufsname&gt;" ähnelt.
        /// </summary>
        internal static string str1291 {
            get {
                return ResourceManager.GetString("str1291", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bisheriger Eintrag in der Ganzen-Seien-Preisinformationsdatei&gt;" ähnelt.
        /// </summary>
        internal static string str1292 {
            get {
                return ResourceManager.GetString("str1292", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bisheriger ERP-Name&gt;" ähnelt.
        /// </summary>
        internal static string str1293 {
            get {
                return ResourceManager.GetString("str1293", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bisheriger interner Name&gt;" ähnelt.
        /// </summary>
        internal static string str1294 {
            get {
                return ResourceManager.GetString("str1294", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bisheriger Name der Einkaufsdaten&gt;" ähnelt.
        /// </summary>
        internal static string str1295 {
            get {
                return ResourceManager.GetString("str1295", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bitpreisinformationen-Eintrag&gt;" ähnelt.
        /// </summary>
        internal static string str1296 {
            get {
                return ResourceManager.GetString("str1296", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Bitpreise&gt;" ähnelt.
        /// </summary>
        internal static string str1297 {
            get {
                return ResourceManager.GetString("str1297", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;CBB-Name&gt;" ähnelt.
        /// </summary>
        internal static string str1298 {
            get {
                return ResourceManager.GetString("str1298", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;CBB-Option&gt;" ähnelt.
        /// </summary>
        internal static string str1299 {
            get {
                return ResourceManager.GetString("str1299", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Cosmos-Release&gt;" ähnelt.
        /// </summary>
        internal static string str1300 {
            get {
                return ResourceManager.GetString("str1300", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Datei&gt;" ähnelt.
        /// </summary>
        internal static string str1301 {
            get {
                return ResourceManager.GetString("str1301", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Der Teileinfobereich enthält die folgenden Informationen&gt;" ähnelt.
        /// </summary>
        internal static string str1302 {
            get {
                return ResourceManager.GetString("str1302", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Die ausgelaufenen Bitpreise bleiben erhalten.&gt;" ähnelt.
        /// </summary>
        internal static string str1303 {
            get {
                return ResourceManager.GetString("str1303", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Die im Feld &gt;" ähnelt.
        /// </summary>
        internal static string str1304 {
            get {
                return ResourceManager.GetString("str1304", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Die im Uhrzeitfeld-Format nicht erlaubten Zeichen wurden entfernt.&gt;" ähnelt.
        /// </summary>
        internal static string str1307 {
            get {
                return ResourceManager.GetString("str1307", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Diese Meldung verschwindet in ein paar Sekunden.&gt;" ähnelt.
        /// </summary>
        internal static string str1308 {
            get {
                return ResourceManager.GetString("str1308", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Durch Festlegen dieses Merkmals wirken die Einstellungen nur für diese Position.&gt;" ähnelt.
        /// </summary>
        internal static string str1309 {
            get {
                return ResourceManager.GetString("str1309", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Ein Teil mit dem Refcode ?Refcode... muss eingefügt werden (Der ursprüngliche Refcode Refcode kann nicht eindeutig aufgelöst werden)&gt;" ähnelt.
        /// </summary>
        internal static string str1310 {
            get {
                return ResourceManager.GetString("str1310", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Einstellung&gt;" ähnelt.
        /// </summary>
        internal static string str1311 {
            get {
                return ResourceManager.GetString("str1311", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Einstellungen&gt;" ähnelt.
        /// </summary>
        internal static string str1312 {
            get {
                return ResourceManager.GetString("str1312", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Einstellungen für Position&gt;" ähnelt.
        /// </summary>
        internal static string str1313 {
            get {
                return ResourceManager.GetString("str1313", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Fehler bei der Suche&gt;" ähnelt.
        /// </summary>
        internal static string str1314 {
            get {
                return ResourceManager.GetString("str1314", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Fehlerhafte Uhrzeitangabe&gt;" ähnelt.
        /// </summary>
        internal static string str1315 {
            get {
                return ResourceManager.GetString("str1315", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Gewählt im Strukturteilbaum&gt;" ähnelt.
        /// </summary>
        internal static string str1316 {
            get {
                return ResourceManager.GetString("str1316", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Globale Einstellungen&gt;" ähnelt.
        /// </summary>
        internal static string str1317 {
            get {
                return ResourceManager.GetString("str1317", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Ja&gt;" ähnelt.
        /// </summary>
        internal static string str1318 {
            get {
                return ResourceManager.GetString("str1318", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kataloggeschützte Komponente&gt;" ähnelt.
        /// </summary>
        internal static string str1319 {
            get {
                return ResourceManager.GetString("str1319", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Keine Angaben&gt;" ähnelt.
        /// </summary>
        internal static string str1320 {
            get {
                return ResourceManager.GetString("str1320", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kein Eintrag&gt;" ähnelt.
        /// </summary>
        internal static string str1321 {
            get {
                return ResourceManager.GetString("str1321", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kein Eintrag erzeugt&gt;" ähnelt.
        /// </summary>
        internal static string str1322 {
            get {
                return ResourceManager.GetString("str1322", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Keine Kommentare&gt;" ähnelt.
        /// </summary>
        internal static string str1323 {
            get {
                return ResourceManager.GetString("str1323", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Keine, Unterstruktur geht am nächsthöheren Knoten weiter&gt;" ähnelt.
        /// </summary>
        internal static string str1324 {
            get {
                return ResourceManager.GetString("str1324", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kommentar&gt;" ähnelt.
        /// </summary>
        internal static string str1325 {
            get {
                return ResourceManager.GetString("str1325", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kommentar generiert vom Server&gt;" ähnelt.
        /// </summary>
        internal static string str1326 {
            get {
                return ResourceManager.GetString("str1326", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kommentar generiert vom Server, sollten Sie noch mehr Platz benötigen, Enter drücken&gt;" ähnelt.
        /// </summary>
        internal static string str1327 {
            get {
                return ResourceManager.GetString("str1327", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Konfigurations-E-Mail&gt;" ähnelt.
        /// </summary>
        internal static string str1328 {
            get {
                return ResourceManager.GetString("str1328", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Konfigurationstyp&gt;" ähnelt.
        /// </summary>
        internal static string str1329 {
            get {
                return ResourceManager.GetString("str1329", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kopiervorgang ermöglicht&gt;" ähnelt.
        /// </summary>
        internal static string str1330 {
            get {
                return ResourceManager.GetString("str1330", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Kostenart&gt;" ähnelt.
        /// </summary>
        internal static string str1331 {
            get {
                return ResourceManager.GetString("str1331", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Langer Beschreibungstext&gt;" ähnelt.
        /// </summary>
        internal static string str1332 {
            get {
                return ResourceManager.GetString("str1332", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Lieferantenname&gt;" ähnelt.
        /// </summary>
        internal static string str1333 {
            get {
                return ResourceManager.GetString("str1333", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Löschen nicht gestattet&gt;" ähnelt.
        /// </summary>
        internal static string str1334 {
            get {
                return ResourceManager.GetString("str1334", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Möglicher kataloggeschützter Knoten&gt;" ähnelt.
        /// </summary>
        internal static string str1335 {
            get {
                return ResourceManager.GetString("str1335", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Name im Bedarfsdokument&gt;" ähnelt.
        /// </summary>
        internal static string str1336 {
            get {
                return ResourceManager.GetString("str1336", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Nein&gt;" ähnelt.
        /// </summary>
        internal static string str1337 {
            get {
                return ResourceManager.GetString("str1337", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Nicht in wirksamen Produktkonfigurationsobjekten vorhanden&gt;" ähnelt.
        /// </summary>
        internal static string str1338 {
            get {
                return ResourceManager.GetString("str1338", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Nicht manuell änderbar&gt;" ähnelt.
        /// </summary>
        internal static string str1339 {
            get {
                return ResourceManager.GetString("str1339", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Option (OPT)&gt;" ähnelt.
        /// </summary>
        internal static string str1340 {
            get {
                return ResourceManager.GetString("str1340", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Option (OPTION)&gt;" ähnelt.
        /// </summary>
        internal static string str1341 {
            get {
                return ResourceManager.GetString("str1341", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Pflege&gt;" ähnelt.
        /// </summary>
        internal static string str1342 {
            get {
                return ResourceManager.GetString("str1342", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Preis&gt;" ähnelt.
        /// </summary>
        internal static string str1344 {
            get {
                return ResourceManager.GetString("str1344", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Projekt&gt;" ähnelt.
        /// </summary>
        internal static string str1345 {
            get {
                return ResourceManager.GetString("str1345", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Zeitstempel&gt;" ähnelt.
        /// </summary>
        internal static string str1346 {
            get {
                return ResourceManager.GetString("str1346", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Prüfvariante&gt;" ähnelt.
        /// </summary>
        internal static string str1347 {
            get {
                return ResourceManager.GetString("str1347", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Stammdatensatz&gt;" ähnelt.
        /// </summary>
        internal static string str1348 {
            get {
                return ResourceManager.GetString("str1348", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Standardsystem&gt;" ähnelt.
        /// </summary>
        internal static string str1349 {
            get {
                return ResourceManager.GetString("str1349", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Standard&gt;" ähnelt.
        /// </summary>
        internal static string str1350 {
            get {
                return ResourceManager.GetString("str1350", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Standardsprache&gt;" ähnelt.
        /// </summary>
        internal static string str1351 {
            get {
                return ResourceManager.GetString("str1351", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Strukturteilbaum weist widersprüchliche strukturelle Änderungen auf&gt;" ähnelt.
        /// </summary>
        internal static string str1352 {
            get {
                return ResourceManager.GetString("str1352", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Teilebaumstruktur&gt;" ähnelt.
        /// </summary>
        internal static string str1353 {
            get {
                return ResourceManager.GetString("str1353", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Typen-Baum&gt;" ähnelt.
        /// </summary>
        internal static string str1355 {
            get {
                return ResourceManager.GetString("str1355", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Überschreibung der Stammdatensatz-Perzeption&gt;" ähnelt.
        /// </summary>
        internal static string str1356 {
            get {
                return ResourceManager.GetString("str1356", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Unbekannt&gt;" ähnelt.
        /// </summary>
        internal static string str1357 {
            get {
                return ResourceManager.GetString("str1357", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Unbekanntes&gt;" ähnelt.
        /// </summary>
        internal static string str1358 {
            get {
                return ResourceManager.GetString("str1358", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Unbekannte URL&gt;" ähnelt.
        /// </summary>
        internal static string str1359 {
            get {
                return ResourceManager.GetString("str1359", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Unbestellbare Produktkonfigurationsobjekte&gt;" ähnelt.
        /// </summary>
        internal static string str1360 {
            get {
                return ResourceManager.GetString("str1360", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Ungültiges Strukturkonto&gt;" ähnelt.
        /// </summary>
        internal static string str1361 {
            get {
                return ResourceManager.GetString("str1361", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Ungültiger Bitpreisinformations-Eintrag&gt;" ähnelt.
        /// </summary>
        internal static string str1362 {
            get {
                return ResourceManager.GetString("str1362", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Ungültiges Teilestruktur-Konto&gt;" ähnelt.
        /// </summary>
        internal static string str1363 {
            get {
                return ResourceManager.GetString("str1363", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Verarbeitung zurückgestellt&gt;" ähnelt.
        /// </summary>
        internal static string str1364 {
            get {
                return ResourceManager.GetString("str1364", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Verbuchtes Durchreichungsdatum&gt;" ähnelt.
        /// </summary>
        internal static string str1365 {
            get {
                return ResourceManager.GetString("str1365", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Verkaufskontor&gt;" ähnelt.
        /// </summary>
        internal static string str1366 {
            get {
                return ResourceManager.GetString("str1366", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Vertrieb (SALES)&gt;" ähnelt.
        /// </summary>
        internal static string str1367 {
            get {
                return ResourceManager.GetString("str1367", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Vollständig gelöscht&gt;" ähnelt.
        /// </summary>
        internal static string str1368 {
            get {
                return ResourceManager.GetString("str1368", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Vorlage&gt;" ähnelt.
        /// </summary>
        internal static string str1369 {
            get {
                return ResourceManager.GetString("str1369", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Zur Zeit nicht auf Lager&gt;" ähnelt.
        /// </summary>
        internal static string str1370 {
            get {
                return ResourceManager.GetString("str1370", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Zweitbezeichnung&gt;" ähnelt.
        /// </summary>
        internal static string str1371 {
            get {
                return ResourceManager.GetString("str1371", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Änderungs-Refcode&gt;" ähnelt.
        /// </summary>
        internal static string str1372 {
            get {
                return ResourceManager.GetString("str1372", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;wegen Kältung im Strukturteilbaum vorhanden&gt;" ähnelt.
        /// </summary>
        internal static string str1373 {
            get {
                return ResourceManager.GetString("str1373", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Übernommene Einstellungen&gt;" ähnelt.
        /// </summary>
        internal static string str1374 {
            get {
                return ResourceManager.GetString("str1374", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&apos; (Refcode der übergeordneten Komponente)&apos; in den Attributen" ähnelt.
        /// </summary>
        internal static string str1380 {
            get {
                return ResourceManager.GetString("str1380", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Änderungsstand des Eintrags" ähnelt.
        /// </summary>
        internal static string str1381 {
            get {
                return ResourceManager.GetString("str1381", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Typen-Baum-Eintrag" ähnelt.
        /// </summary>
        internal static string str1382 {
            get {
                return ResourceManager.GetString("str1382", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "URL des BASIS-Teileeintrags" ähnelt.
        /// </summary>
        internal static string str1383 {
            get {
                return ResourceManager.GetString("str1383", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Verhüllter Druckkatalog" ähnelt.
        /// </summary>
        internal static string str1384 {
            get {
                return ResourceManager.GetString("str1384", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "WARNUNG: Diese Funktionalität (Feld) ist vorübergehend außer Betrieb ! Wir empfehlen ihnen, diese Funktionen nicht zu nutzen und uns den beanstandeten Vorgang (alle Schritte) in einer e-mail mitzuteilen. Wir bemühen uns, dass diese Funktionen in den kommenden Tagen wieder auf allen Server-Knoten hergestellt werden. " ähnelt.
        /// </summary>
        internal static string str1387 {
            get {
                return ResourceManager.GetString("str1387", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "WARNUNG: diese Funktionalität ist temporär wegen technischer Probleme nicht verfügbar!
        ///Wir bitten um Ihr Verständnis." ähnelt.
        /// </summary>
        internal static string str1388 {
            get {
                return ResourceManager.GetString("str1388", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "X (Nur für Systempflege verwenden)" ähnelt.
        /// </summary>
        internal static string str1389 {
            get {
                return ResourceManager.GetString("str1389", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Für die Erläuterung wird der Struktur Eigenschaftsdatenbank verwendet." ähnelt.
        /// </summary>
        internal static string str1390 {
            get {
                return ResourceManager.GetString("str1390", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Einige Attribute sind doppelt vorhanden." ähnelt.
        /// </summary>
        internal static string str1391 {
            get {
                return ResourceManager.GetString("str1391", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "XYZ-Attribut wird im Strukturteilbaum geändert." ähnelt.
        /// </summary>
        internal static string str1392 {
            get {
                return ResourceManager.GetString("str1392", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Aktive Struktur-Eigenschaften werden am Server abgelegt ..." ähnelt.
        /// </summary>
        internal static string str1393 {
            get {
                return ResourceManager.GetString("str1393", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Aktiver BOM -Eintrag wird am Server abgelegt ..." ähnelt.
        /// </summary>
        internal static string str1394 {
            get {
                return ResourceManager.GetString("str1394", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das ptr-Array benötigt das [Typen-Baum]-Fenster." ähnelt.
        /// </summary>
        internal static string str1395 {
            get {
                return ResourceManager.GetString("str1395", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Anlagen-Eigenschaftsfenster benötigt den aktuellen Strukturteilbaum." ähnelt.
        /// </summary>
        internal static string str1396 {
            get {
                return ResourceManager.GetString("str1396", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Anlagen-Eigenschafts-Array benötigt den aktuellen Struktureinfobereich." ähnelt.
        /// </summary>
        internal static string str1397 {
            get {
                return ResourceManager.GetString("str1397", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Anlagen-Konfigurations-Fenster benötigt den aktuellen Struktureinfobereich." ähnelt.
        /// </summary>
        internal static string str1398 {
            get {
                return ResourceManager.GetString("str1398", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Verwendungsnachweis-Fenster benötigt den aktuellen Strukturteilbaum." ähnelt.
        /// </summary>
        internal static string str1399 {
            get {
                return ResourceManager.GetString("str1399", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Zusammenfassungs-Fenster benötigt den aktuellen Strukturteilbaum." ähnelt.
        /// </summary>
        internal static string str1400 {
            get {
                return ResourceManager.GetString("str1400", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Herausgefilterte Daten sind am Server nicht mehr aktuell - bitte zurücksetzen!" ähnelt.
        /// </summary>
        internal static string str1401 {
            get {
                return ResourceManager.GetString("str1401", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Teildaten am Server nicht mehr aktuell - bitte zurücksetzen!" ähnelt.
        /// </summary>
        internal static string str1402 {
            get {
                return ResourceManager.GetString("str1402", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Typen-Eigenschaftsfenster benötigt die aktuellen PRG-Daten." ähnelt.
        /// </summary>
        internal static string str1403 {
            get {
                return ResourceManager.GetString("str1403", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Für Temp-Attribut existiert verwendbare Einstellung am Server - herausfiltern?" ähnelt.
        /// </summary>
        internal static string str1404 {
            get {
                return ResourceManager.GetString("str1404", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Lokal aktiver Struktur-Eintrag wird nicht am Server abgelegt" ähnelt.
        /// </summary>
        internal static string str1405 {
            get {
                return ResourceManager.GetString("str1405", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Struktur-Eigenschaft %s wird nicht am Server abgelegt" ähnelt.
        /// </summary>
        internal static string str1406 {
            get {
                return ResourceManager.GetString("str1406", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Anzahl der Änderungen : %1, Anzahl der Herstellername-Warnungen : %2" ähnelt.
        /// </summary>
        internal static string str1410 {
            get {
                return ResourceManager.GetString("str1410", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "und " ähnelt.
        /// </summary>
        internal static string str1411 {
            get {
                return ResourceManager.GetString("str1411", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Russisch (kyrillisch)" ähnelt.
        /// </summary>
        internal static string str1420 {
            get {
                return ResourceManager.GetString("str1420", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Deutsch" ähnelt.
        /// </summary>
        internal static string str1421 {
            get {
                return ResourceManager.GetString("str1421", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Englisch" ähnelt.
        /// </summary>
        internal static string str1422 {
            get {
                return ResourceManager.GetString("str1422", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Kyrillisch" ähnelt.
        /// </summary>
        internal static string str1425 {
            get {
                return ResourceManager.GetString("str1425", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Parameter mit Wertebereich erwartet&gt;" ähnelt.
        /// </summary>
        internal static string str1430 {
            get {
                return ResourceManager.GetString("str1430", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Parameter mit Zuordnung erwartet&gt;" ähnelt.
        /// </summary>
        internal static string str1431 {
            get {
                return ResourceManager.GetString("str1431", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Parameter ohne Wertezuordnungen erwartet&gt;" ähnelt.
        /// </summary>
        internal static string str1432 {
            get {
                return ResourceManager.GetString("str1432", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Parameter (o. Wertezuord.) erwartet, wahrscheinlich wegen falscher Attributkonfiguration.&gt;" ähnelt.
        /// </summary>
        internal static string str1433 {
            get {
                return ResourceManager.GetString("str1433", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "BM-Client: Import CBB-Teil mit Variantencode nicht realisierbar: " ähnelt.
        /// </summary>
        internal static string str1434 {
            get {
                return ResourceManager.GetString("str1434", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Verwendung einer Cosmos-Release im import ZESn3-Format mit Varianten nicht unterstützt " ähnelt.
        /// </summary>
        internal static string str1435 {
            get {
                return ResourceManager.GetString("str1435", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Verwendung einer lokalen Datei-Cosmos-Release (%% im Dateinamen) im import ZESn3-Format mit Varianten nicht unterstützt " ähnelt.
        /// </summary>
        internal static string str1436 {
            get {
                return ResourceManager.GetString("str1436", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Import-Fehler: Eintrag \&quot;TeileInfo= ...\&quot; in der Datei \&quot;%\&quot; nicht gefunden." ähnelt.
        /// </summary>
        internal static string str1437 {
            get {
                return ResourceManager.GetString("str1437", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Import-Fehler: Problem beim Parsen der Datei using Parser %" ähnelt.
        /// </summary>
        internal static string str1438 {
            get {
                return ResourceManager.GetString("str1438", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Öffentlicher Preis&gt;" ähnelt.
        /// </summary>
        internal static string str1450 {
            get {
                return ResourceManager.GetString("str1450", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Wahrscheinlich&gt;" ähnelt.
        /// </summary>
        internal static string str1451 {
            get {
                return ResourceManager.GetString("str1451", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Alternativer Teil&gt;" ähnelt.
        /// </summary>
        internal static string str1452 {
            get {
                return ResourceManager.GetString("str1452", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Defaultwert&gt;" ähnelt.
        /// </summary>
        internal static string str1453 {
            get {
                return ResourceManager.GetString("str1453", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "&lt;Sie benutzen einen alten Client. Bitte aktualisieren Sie Ihren Client.&gt;" ähnelt.
        /// </summary>
        internal static string str1454 {
            get {
                return ResourceManager.GetString("str1454", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Ihre Sitzung wird nicht mehr unterstützt. Bitte starten Sie den Client erneut!" ähnelt.
        /// </summary>
        internal static string str1455 {
            get {
                return ResourceManager.GetString("str1455", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Die Projektkontextpflege benötigt ein Produktkonfigurations-Objekt." ähnelt.
        /// </summary>
        internal static string str1460 {
            get {
                return ResourceManager.GetString("str1460", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Typen-Baum-Fenster benötigt ein Produktkonfigurations-Objekt." ähnelt.
        /// </summary>
        internal static string str1461 {
            get {
                return ResourceManager.GetString("str1461", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Projektkontext-Fenster benötigt ein Produktkonfigurations-Objekt." ähnelt.
        /// </summary>
        internal static string str1462 {
            get {
                return ResourceManager.GetString("str1462", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Das Typen-Eigenschaftsfenster benötigt ein Produktkonfigurations-Objekt." ähnelt.
        /// </summary>
        internal static string str1463 {
            get {
                return ResourceManager.GetString("str1463", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Federâ" ähnelt.
        /// </summary>
        internal static string str1470 {
            get {
                return ResourceManager.GetString("str1470", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Gasdruckfederâ" ähnelt.
        /// </summary>
        internal static string str1471 {
            get {
                return ResourceManager.GetString("str1471", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Durchmesser" ähnelt.
        /// </summary>
        internal static string str1472 {
            get {
                return ResourceManager.GetString("str1472", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Federkonstante" ähnelt.
        /// </summary>
        internal static string str1473 {
            get {
                return ResourceManager.GetString("str1473", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Federkraft" ähnelt.
        /// </summary>
        internal static string str1474 {
            get {
                return ResourceManager.GetString("str1474", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Federweg" ähnelt.
        /// </summary>
        internal static string str1475 {
            get {
                return ResourceManager.GetString("str1475", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Hub" ähnelt.
        /// </summary>
        internal static string str1476 {
            get {
                return ResourceManager.GetString("str1476", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Sucht eine lokalisierte Zeichenfolge, die "Vollausgefahren" ähnelt.
        /// </summary>
        internal static string str1477 {
            get {
                return ResourceManager.GetString("str1477", resourceCulture);
            }
        }
    }
}
