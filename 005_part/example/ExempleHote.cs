using System;
using System.IO;

/// <summary>
/// Stands in for the CAD host that loads this add-in, and for the add-in's code that walks the
/// model: it describes two holes, writes them to an EVVOTRO file in the folder named on the
/// command line, compresses and reads that file back, then starts the add-in as the host does,
/// through LanceApplication, which returns once the dialog is closed.
/// </summary>
internal static unsafe class ExempleHote
{
	[System.STAThread]
	private static void Main(string[] Args)
	{
		string Fichier = Path.Combine(Args[0], "trous.evvotro");
		string Compresse = Path.Combine(Args[0], "trous.evvotro.gz");
		string Decompresse = Path.Combine(Args[0], "trous-decompresse.evvotro");

		// Diameter, depth, point angle in degrees, centre X, Y, Z, entry and bottom chamfers.
		double[][] Trous = { new[] { 8.5, 20.0, 118.0, 10.0, 25.5, 0.0, 1.0, 0.0 }, new[] { 6.0, 12.5, 120.0, -4.0, 12.0, 5.0, 0.0, 1.0 } };

		using (var Writer = new StreamWriter(Fichier))
		{
			fixed (char* Debut = "[FTE")
			{
				Module1.WriteLineTofile(Debut, Writer);
			}

			foreach (double[] Trou in Trous)
			{
				Module1.DiamPerc(Trou[0]);
				Module1.ProfPerc(Trou[1]);
				Module1.AnglePointe(Module1.AngleRad(Trou[2]));
				Module1.CentreX(Trou[3]);
				Module1.CentreY(Trou[4]);
				Module1.CentreZ(Trou[5]);
				Module1.ChanfEntree(Trou[6] != 0.0);
				Module1.ChanfBas(Trou[7] != 0.0);

				Module1.Begin_EVVOTRO_Hole(Writer);
				foreach (double Valeur in new[] { Module1.DiamPerc(), Module1.ProfPerc(), Module1.AngleDeg(Module1.AnglePointe()), Module1.CentreX(), Module1.CentreY(), Module1.CentreZ() })
				{
					Module1.WriteLineTofile(Valeur.ToString(), Writer);
				}
				Module1.WriteBool(Module1.ChanfEntree(), Writer);
				Module1.WriteBool(Module1.ChanfBas(), Writer);
				Module1.End_EVVOTRO_Shape(Writer);
				Module1.End_EVVOTRO_Hole(Writer);
			}

			Module1.End_EVVOTRO_Element(Writer);
			Module1.End_EVVOTRO_File(Writer);
		}

		Console.WriteLine("OnCompress(" + Fichier + ", " + Compresse + ") = " + Module1.OnCompress(Fichier, Compresse));
		foreach (string Nom in new[] { Fichier, Compresse, Path.Combine(Args[0], "absent.evvotro") })
		{
			Console.WriteLine("TestFichierEvvotro(" + Nom + ") = " + Module1.TestFichierEvvotro(Nom));
		}
		Console.WriteLine("OnDecompress(" + Compresse + ", " + Decompresse + ") = " + Module1.OnDecompress(Compresse, Decompresse));

		fixed (char* Nom = Fichier)
		{
			Console.WriteLine("LitFicPsl(" + Fichier + ") = " + Module1.LitFicPsl(Nom).Length + " characters");
			Console.WriteLine("Test_X_T_File(" + Fichier + ") = " + Module1.Test_X_T_File(Nom));
		}

		Module1.SetGestionMajEvvotro(true);
		Console.WriteLine("IsGestionMajEvvotro() = " + Module1.IsGestionMajEvvotro());

		Sw_To_EvvotroApp App = new Sw_To_EvvotroApp();

		Module1.LanceApplication(&App);

		Console.WriteLine("LanceApplication returned.");
	}
}
