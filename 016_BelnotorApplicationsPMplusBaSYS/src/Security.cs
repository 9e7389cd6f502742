/*
 * Decides whether a module is licensed by combining a native license-state query, an optional
 * dongle probe and a per-module check. CheckModule asks ESGO_State for an address; CheckCode logs
 * in at that address, checks availability, logs out and can show a German message for the status.
 * ESGO_Check runs only if the dongle probe is skipped or succeeds. Any exception is shown and
 * counts as not licensed.
 */
namespace Belnotor.Applications.PMplus.BaSYS;

using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

public partial class Security
{
	static public bool CheckStart(bool bMessage)
	{
		// Passes if either mode module is licensed; the second is checked only when the first
		// fails, because || short-circuits.
		return CheckRegieMode() || CheckStammdatenMode();
	}

	static public bool CheckModule(string module)
	{
		return CheckModule(module, true);
	}

	static public bool CheckRegieMode()
	{
		return CheckModule("XXXX");
	}

	static public bool CheckStammdatenMode()
	{
		return CheckModule("YYYY");
	}

	static public bool CheckModule(string module, bool bMessage)
	{
		var result = false;

		try
		{
			Int32 iaddress = 0;
			Int32 itype = 0;

			// A true return from ESGO_State leaves result false, so the module counts as
			// unlicensed without further checks.
			if (!ESGO_State(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "basys", ref iaddress, ref itype))
			{
				result = true;

				// An address of -1 skips the dongle probe and keeps result true, so the module
				// check still runs.
				if (iaddress != -1)
				{
					// CheckCode returns false for status 0, so the negation keeps result true only
					// when login and availability both succeeded.
					result = !CheckCode((UInt16)iaddress, bMessage);
				}

				if (result == true)
				{
					result = ESGO_Check(
							Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location),
							"basys",
							module);
				}
			}
		}
		catch (Exception e)
		{
			MessageBox.Show(e.Message);
			result = false;
		}

		return result;
	}

	static public bool CheckCode(UInt16 adresse, bool bMessage)
	{
		byte[] verkey = new byte[17];
		UInt16 result;

		// The same zeroed 17-byte buffer is passed as both keys; availability is queried only
		// after a login status of 0.
		result = BaSYS.Security.HL_LOGIN(adresse, 1, verkey, verkey);
		if (result == 0)
		{
			result = BaSYS.Security.HL_AVAIL();
		}

		// Logout is called on every path, including after a failed login.
		BaSYS.Security.HL_LOGOUT();
		if (bMessage) Fehlermeldung(result);
		// Any nonzero status returns true; for example, 7 gives true, and CheckModule then skips
		// ESGO_Check.
		if (result == 0)
			return false;
		return true;

	}

	static public bool Fehlermeldung(UInt16 ErrCode)
	{
		// Status 0 shows nothing, and any unlisted code, such as 5, falls through to the generic
		// failure text.
		switch (ErrCode)
		{
			case 0: // OK
				break;
			case 1:
				MessageBox.Show("Die Dongel-API Struktur ist nicht initialisiert !");
				break;
			case 2:
				MessageBox.Show("Die Dongel-API Struktur ist bereits initialisiert !");
				break;
			case 3:
				MessageBox.Show("Unbekannte Modul-ID ! Diese ID wird von der Dongel-API nicht unterstützt !");
				break;
			case 4:
				MessageBox.Show("Unbekannte Dongel-API Funktionsnummer !");
				break;
			case 7:
				MessageBox.Show("Kein Dongel angeschlossen !");
				break;
			case 8:
				MessageBox.Show("Fehler im Netzwerkbetrieb der Dongelabfrage !");
				break;
			case 9:
				MessageBox.Show("Der Zugriffsmodus für die Dongelerkennung ist ungültig !");
				break;
			case 10:
				MessageBox.Show("Beim Aufruf eine Dongelroutine wurde ein falscher oder ungültiger Parameter angegeben !");
				break;
			case 11:
				MessageBox.Show("Der Dongel ist nicht mit der API-Version kompatibel !");
				break;
			case 12:
				MessageBox.Show("Nicht genügend DOS Speicher zu Verfügung !");
				break;
			case 14:
				MessageBox.Show("Die Treiber für Windows 95, NT oder UNIX sind nicht installiert !");
				break;
			case 256:
				MessageBox.Show("Kein Zugriff auf dem Dongel mehr möglich !");
				break;
			case 257:
				MessageBox.Show("Drucker ist nicht Online ! Dongelabfrage kann nicht durchgeführt werden !");
				break;
			case 259:
				MessageBox.Show("Falscher Dongel angeschlossen !");
				break;
			case 300:
				MessageBox.Show("Fehler beim Zugriff auf die Freischaltungsinformationen !");
				break;
			default:
				MessageBox.Show("Dongelabfrage aus unbekannten Gründen fehlgeschlagen !");
				break;
		}

		// Always returns false, so callers get only the message box from it.
		return false;
	}
}
