using System.Windows.Forms;

internal unsafe partial class Module1
{
	private static bool m_GestionMajEvvotro;

	/// <summary>
	/// Returns the result of TestFicEvvotro unchanged.
	/// </summary>
	internal static int TestFichierEvvotro(string NomFicEvvotro)
	{
		return TestFicEvvotro(NomFicEvvotro);
	}

	internal static void SetGestionMajEvvotro([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)] bool Bval)
	{
		m_GestionMajEvvotro = Bval;
	}

	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static bool IsGestionMajEvvotro()
	{
		return m_GestionMajEvvotro;
	}

	internal static unsafe void InverseStructHole(T_Hole* Hole)
	{
	}

	internal static unsafe void LanceApplication(Sw_To_EvvotroApp* e)
	{
		// Runs the dialog's message loop on the calling thread and blocks until the dialog closes.
		Application.Run((Form)(new sw_to_evvotro.Sw_To_Evvotro_Dlg()));
	}
}
