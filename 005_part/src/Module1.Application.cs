using System.IO;
using System.IO.Compression;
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

	/// <summary>
	/// Returns 1 when the file holds an EVVOTRO text, plain or compressed as OnCompress writes it,
	/// and 0 for a missing file, any other content or a file that can't be read.
	/// </summary>
	internal static int TestFicEvvotro(string NomFicEvvotro)
	{
		try
		{
			using (var FileIn = new FileStream(NomFicEvvotro, FileMode.Open, FileAccess.Read, FileShare.Read))
			{
				if (DebutEvvotro(FileIn))
				{
					return 1;
				}

				FileIn.Position = 0;

				return (DebutEvvotro(new GZipStream(FileIn, CompressionMode.Decompress)) ? 1 : 0);
			}
		}

		catch (System.Exception)
		{
			return 0;
		}
	}

	// The four bytes "[FTE" that OnDecompress also looks for.
	private static bool DebutEvvotro(Stream Texte)
	{
		return (System.Text.Encoding.ASCII.GetString(new BinaryReader(Texte).ReadBytes(4)) == "[FTE");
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
		Application.Run(new sw_to_evvotro.Sw_To_Evvotro_Dlg());
	}
}
