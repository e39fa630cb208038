using System.IO;
using Xunit;

public class Module1Tests
{
	private readonly string Dossier = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;

	private string Fichier(string Nom, string Texte)
	{
		string Chemin = Path.Combine(Dossier, Nom);
		File.WriteAllText(Chemin, Texte);
		return Chemin;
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
		Assert.Equal(0, Module1.TestFichierEvvotro(Fichier("other.txt", "some other text")));
	}
}
