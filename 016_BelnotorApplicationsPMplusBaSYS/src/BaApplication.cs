/*
 * Asks the security layer whether the module with the given code is licensed, showing an error box
 * and returning false if that check throws.
 */
namespace Belnotor.Applications.PMplus.BaSYS;

using System.Windows.Forms;

public class BaApplication
{
	public bool GetPMplusLicenses()
	{
		bool result = false;

		try
		{
			result = BaSYS.Security.CheckModule("BKWUJ1122ZWBYJ");
		}
		catch
		{
			MessageBox.Show("Die BaSYS-Lizenzdaten konnten nicht gelesen werden!", "Fehler - Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error);
			result = false;
		}

		return result;
	}
}
