/*
 * Checks BaSYS licensing through native calls: ESGO.dll reports the system state and module
 * rights, and HLVDD.DLL queries a hardware dongle. CheckModule drives the flow. It first asks
 * ESGO_State, then probes the dongle with CheckCode when an address is reported, and finally asks
 * ESGO_Check for the module. CheckCode can pass its return code to Fehlermeldung to show a message
 * box.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace Belnotor.Applications.PMplus.BaSYSLic
{
	public class Security
	{
		[ DllImport( "ESGO.dll" ) ]
		public static extern bool ESGO_Check( string SystemPath, string Systemname, string ModuleNumber );
		[DllImport("ESGO.dll")]     
		public static extern bool ESGO_State( string SystemPath, string SystemName, ref int Address, ref int Type );
		[DllImport("HLVDD.DLL", CallingConvention=CallingConvention.StdCall)]
		public static extern UInt16 HL_LOGIN( UInt16 modad, UInt16 access, byte[] refkey, byte[] verkey );
		[DllImport("HLVDD.DLL", CallingConvention=CallingConvention.StdCall)]
		public static extern UInt16 HL_LOGOUT();
		[DllImport("HLVDD.DLL", CallingConvention=CallingConvention.StdCall)]
		public static extern UInt16 HL_AVAIL();
		[DllImport("HLVDD.DLL", CallingConvention=CallingConvention.StdCall)]
		public static extern UInt16 HL_CODE( byte[] data, UInt16 count );

		/// <summary>
		/// Succeeds if either the XXXX or the YYYY module check passes; the YYYY check is skipped
		/// when XXXX succeeds.
		/// </summary>
		public static bool CheckStart( bool bMessage )
		{
			return CheckRegieMode() || CheckStammdatenMode();
		}

    public static bool CheckModule( string module )
    {
      return CheckModule( module, true );
    }  

    public static bool CheckRegieMode()
    {
      return CheckModule( "XXXX" );
    }
    
    public static bool CheckStammdatenMode()
    {
      return CheckModule( "YYYY" );
    }

    public static bool CheckModule(string module, bool bMessage)
		{
			bool bRet = false;
			try
			{
				int iAddr = 0;
				int iType = 0;

        // The native library is given the application's startup directory as the system path.
        string phys = Application.StartupPath;

        // Proceeds only when ESGO_State returns false; if it returns true, the result stays false.
        if ( !Security.ESGO_State( phys, "basys", ref iAddr, ref iType ) )
        {
					bRet = true;
					
					// An address of -1 skips the dongle probe. Otherwise CheckCode returns true on
					// a nonzero code, so the negation keeps bRet true only when the dongle
					// answered with 0.
					if ( iAddr != -1 )
					{
						bRet = !CheckCode( (UInt16)iAddr, bMessage );
					}

					if ( bRet )
					{
            // The module right is requested only after the state and dongle steps have passed.
            bRet = Security.ESGO_Check( phys, "basys", module );
					}
				}
			}
			catch ( Exception a_Exp )
			{
				// Any exception, for example from a native call, is shown and turned into a false
				// result.
				MessageBox.Show( a_Exp.Message );
				bRet = false;
			}

			return bRet;
		}

		public static bool CheckCode( UInt16 adresse, bool bMessage )
		{
			UInt16 retcod;
			byte[] code;
			// The same 17-byte buffer is passed as both key arguments of HL_LOGIN.
			byte[] refcode = new byte[17];
			
			code = refcode;

      retcod = HL_LOGIN( adresse, 1, code, code );
      // HL_AVAIL runs only after a successful login, so retcod holds the first nonzero code.
      if ( retcod == 0 )
      {
        retcod = HL_AVAIL();
      }
      // Logout runs whether or not the login succeeded.
      HL_LOGOUT();
      
      if ( bMessage )
			{
				Fehlermeldung( retcod );
			}

			return retcod != 0;
		}

		/// <summary>
		/// Maps a dongle return code to a German message box; 0 shows nothing and unlisted codes
		/// get the generic failure text. Always returns false.
		/// </summary>
		public static bool Fehlermeldung(UInt16 ErrCode)
		{
			switch ( ErrCode )
			{
				case 259 :
					MessageBox.Show("Falscher Dongel angeschlossen !");
					break;
				case 1 :
					MessageBox.Show("Die Dongel-API Struktur ist nicht initialisiert !");
					break;
				case 2 :
					MessageBox.Show("Die Dongel-API Struktur ist bereits initialisiert !");
					break;
				case 3 :
					MessageBox.Show("Unbekannte Modul-ID ! Diese ID wird von der Dongel-API nicht unterstützt !");
					break;
				case 4 :
					MessageBox.Show("Unbekannte Dongel-API Funktionsnummer !");
					break;
				case 5 :
				case 6 :
				case 13 :
				case 258 :
					MessageBox.Show("Dongelabfrage aus unbekannten Gründen fehlgeschlagen !");
					break;
				case 7 :
					MessageBox.Show("Kein Dongel angeschlossen !");
					break;
				case 8 :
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
				case 300:
					MessageBox.Show("Fehler beim Zugriff auf die Freischaltungsinformationen !");
					break;
				case 0:
					break;
				default:
					MessageBox.Show("Dongelabfrage aus unbekannten Gründen fehlgeschlagen !");
					break;
			}

			return false;
		}
	}
}
