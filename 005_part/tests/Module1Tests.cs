/*
 * Tests for Module1's angle helpers, EVVOTRO writers, file readers, gzip round trip, EVVOTRO file
 * detection and dialog launch. Each test works only inside its own temporary folder, which Fichier
 * fills with text files.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

public unsafe class Module1Tests
{
	/// <summary>
	/// xUnit builds a new instance for each test, so every test gets a fresh, empty, randomly named
	/// folder; the OnDecompress test's directory listing depends on this.
	/// </summary>
	private readonly string Dossier = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;

	private string Fichier(string Nom, string Texte)
	{
		string Chemin = Path.Combine(Dossier, Nom);
		File.WriteAllText(Chemin, Texte);
		return Chemin;
	}

	[Fact]
	public void Angles_ConvertBetweenRadiansAndDegrees()
	{
		Assert.Equal(180.0, Module1.AngleDeg(Math.PI), 9);
		Assert.Equal(Math.PI / 2, Module1.AngleRad(90.0), 9);
		Assert.Equal(2.5, Module1.Fabs(-2.5));
	}

	[Fact]
	public void Writers_WriteAnEvvotroFileThatReadsBackLineForLine()
	{
		string Chemin = Path.Combine(Dossier, "a.evvotro");
		using (var Writer = new StreamWriter(Chemin))
		{
			Module1.WriteLineTofile("[FTE", Writer);
			Module1.Begin_EVVOTRO_Hole(Writer);
			fixed (char* Ligne = "D 8.5")
			{
				Module1.WriteLineTofile(Ligne, Writer);
			}
			Module1.WriteBool(true, Writer);
			Module1.WriteBool(false, Writer);
			Module1.End_EVVOTRO_Shape(Writer);
			Module1.End_EVVOTRO_Hole(Writer);
			Module1.End_EVVOTRO_Element(Writer);
			Module1.End_EVVOTRO_File(Writer);
		}

		// The expected lines follow the writer calls in order, with true and false written as BT
		// and BF.
		Assert.Equal(new[] { "[FTE", "{HOLE", "D 8.5", "BT", "BF", "}", "}", "]", "[END", "]" }, File.ReadAllLines(Chemin));
	}

	[Fact]
	public void LitFicPsl_ReturnsTheWholeFile_AndTest_X_T_FileTellsIfItExists()
	{
		string Chemin = Fichier("piece.x_t", "ligne 1\nligne 2\n");
		// fixed pins the three strings so the char pointers stay valid; an empty name, like a
		// missing file, must give 0.
		fixed (char* Nom = Chemin, Absent = Path.Combine(Dossier, "absent.x_t"), Vide = "")
		{
			Assert.Equal("ligne 1\nligne 2\n", Module1.LitFicPsl(Nom));
			Assert.Equal(new[] { 1, 0, 0 }, new[] { Module1.Test_X_T_File(Nom), Module1.Test_X_T_File(Absent), Module1.Test_X_T_File(Vide) });
		}
	}

	[Fact]
	public void Compression_RoundTripGivesTheSameBytes()
	{
		// The content holds a non-ASCII character and CRLF endings, so the byte comparison after
		// the round trip also catches any re-encoding or line-ending change.
		string Plain = Fichier("a.evvotro", "[FTE\r\n{HOLE\r\nD 8,5 é\r\n}\r\n[END\r\n]\r\n");
		Module1.OnCompress(Plain, Path.Combine(Dossier, "a.gz"));

		Assert.NotEqual(File.ReadAllBytes(Plain), File.ReadAllBytes(Path.Combine(Dossier, "a.gz")));
		Assert.Equal(1, Module1.OnDecompress(Path.Combine(Dossier, "a.gz"), Path.Combine(Dossier, "b.evvotro")));
		Assert.Equal(File.ReadAllBytes(Plain), File.ReadAllBytes(Path.Combine(Dossier, "b.evvotro")));
	}

	[Fact]
	public void OnDecompress_LeavesAPlainFileAloneAndFailsOnAMissingOne()
	{
		// A plain file and a missing source both give 0, and the listing shows that neither call
		// left an output file.
		Assert.Equal(0, Module1.OnDecompress(Fichier("a.evvotro", "[FTE\n"), Path.Combine(Dossier, "b.evvotro")));
		Assert.Equal(0, Module1.OnDecompress(Path.Combine(Dossier, "absent.gz"), Path.Combine(Dossier, "c.evvotro")));
		Assert.Equal(new[] { "a.evvotro" }, Array.ConvertAll(Directory.GetFiles(Dossier), Path.GetFileName));
	}

	[Fact]
	public void TestFichierEvvotro_KnowsPlainAndCompressedEvvotroFiles()
	{
		string Plain = Fichier("a.evvotro", "[FTE\n{HOLE\n}\n]\n[END\n]\n");
		string Compressed = Path.Combine(Dossier, "a.gz");
		Module1.OnCompress(Plain, Compressed);

		Assert.Equal(1, Module1.TestFichierEvvotro(Plain));
		Assert.Equal(1, Module1.TestFichierEvvotro(Compressed));
		Assert.Equal(0, Module1.TestFichierEvvotro(Path.Combine(Dossier, "missing.evvotro")));
		// For "some other text", DebutEvvotro reads "some", then GZipStream rejects the bytes and
		// throws, and the catch in TestFicEvvotro turns that into 0.
		Assert.Equal(0, Module1.TestFichierEvvotro(Fichier("other.txt", "some other text")));
	}

	[Fact]
	public void LanceApplication_ReturnsOnceItsDialogIsClosed()
	{
		string Vu = null;
		// This WinForms timer ticks on the message loop that Application.Run starts inside
		// LanceApplication; closing the dialog ends that loop, so the call returns instead of
		// blocking the test.
		var Minuteur = new Timer { Interval = 50 };
		Minuteur.Tick += (s, e) =>
		{
			if (Application.OpenForms.Count == 0) return;
			Minuteur.Stop();
			Form Dialogue = Application.OpenForms[0];
			Vu = Dialogue.GetType().FullName;
			Dialogue.Close();
		};
		Minuteur.Start();
		Sw_To_EvvotroApp App = new Sw_To_EvvotroApp();
		Module1.LanceApplication(&App);
		Minuteur.Dispose();

		Assert.Equal("sw_to_evvotro.Sw_To_Evvotro_Dlg", Vu);
	}
}
