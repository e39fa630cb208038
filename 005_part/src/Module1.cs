/*
 * Keeps one set of hole parameters in static fields and exposes them through same-named setters
 * and getters that differ only by parameter count. It also writes EVVOTRO text lines to a caller's
 * StreamWriter and offers file helpers: reading a whole file, testing that a file exists, and gzip
 * compression and decompression. Because every field is static, each setter overwrites the single
 * shared value, and every later reader sees the last value written. Path arguments given as char
 * pointers are read as null-terminated UTF-16 strings. The compress and decompress methods report
 * any failure as 0 instead of throwing.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Runtime.InteropServices;

internal unsafe partial class Module1
{
	private static bool m_FormatRtf;

	private static TypeTrou_e m_TypeTrou;
	private static TypeBout_e m_TypeBout;

	private static double m_DiamPerc;
	private static double m_ProfPerc;
	private static double m_AnglePointe;

	private static double m_TolPercMin;
	private static double m_TolPercMax;

	private static double m_DiamLamage;
	private static double m_HautLamage;
	private static bool m_ChanfreinLamage;
	private static double m_DiamChanfreinLamage;
	private static double m_AngleChanfLamage;
	private static double m_TolLamageMin;
	private static double m_TolLamageMax;

	private static double m_DiamTaraudage;
	private static double m_HautTaraudageRef;
	private static double m_HautTaraudageCaclculee;
	private static double m_PasTaraudage;
	private static int m_FinTaraudage;

	private static bool m_ChanfEntree;
	private static double m_DiamChanfEntree;
	private static double m_AngleChanfEntree;

	private static bool m_ChanfBas;
	private static double m_DiamChanfBas;
	private static double m_AngleChanfBas;

	private static double m_AngleCone;
	private static double m_PetitDiam;
	private static double m_GrandDiam;

	private static double m_CentreX;
	private static double m_CentreY;
	private static double m_CentreZ;

	private static double m_NormalX;
	private static double m_NormalY;
	private static double m_NormalZ;

	private static double m_HauteurTrou;

	/// <summary>
	/// Used by AngleDeg and AngleRad, so the two conversions undo each other apart from rounding.
	/// </summary>
	private const double PI = 3.141592653589793;

	/// <summary>
	/// For example, AngleDeg(PI / 2) gives PI / 2 * 180 / PI = 90.
	/// </summary>
	internal static double AngleDeg(double AlphaRad)
	{
		return (AlphaRad * 180.0 / PI);
	}

	/// <summary>
	/// For example, AngleRad(180) gives 180 * PI / 180 = PI.
	/// </summary>
	internal static double AngleRad(double AlphaDeg)
	{
		return (AlphaDeg * PI / 180.0);
	}

	internal static double Fabs(double rval)
	{
		return (Math.Abs(rval));
	}

	internal static void FormatRtf([MarshalAs(UnmanagedType.U1)] bool FormatRtf)
	{
		m_FormatRtf = FormatRtf;
	}

	internal static void TypeTrou(TypeTrou_e TypeTrou)
	{
		m_TypeTrou = TypeTrou;
	}

	internal static void TypeBout(TypeBout_e TypeBout)
	{
		m_TypeBout = TypeBout;
	}

	/// <summary>
	/// The setter and the getter share a name; the compiler tells them apart by whether a value is
	/// passed.
	/// </summary>
	internal static void DiamPerc(double DiamPerc)
	{
		m_DiamPerc = DiamPerc;
	}

	internal static double DiamPerc()
	{
		return (m_DiamPerc);
	}

	internal static void ProfPerc(double ProfPerc)
	{
		m_ProfPerc = ProfPerc;
	}

	internal static double ProfPerc()
	{
		return m_ProfPerc;
	}

	internal static void AnglePointe(double AnglePointe)
	{
		m_AnglePointe = AnglePointe;
	}

	internal static double AnglePointe()
	{
		return (m_AnglePointe);
	}

	internal static void TolPercMin(double TolPercMin)
	{
		m_TolPercMin = TolPercMin;
	}

	internal static void TolPercMax(double TolPercMax)
	{
		m_TolPercMax = TolPercMax;
	}

	internal static void DiamLamage(double DiamLamage)
	{
		m_DiamLamage = DiamLamage;
	}

	internal static void HautLamage(double HautLamage)
	{
		m_HautLamage = HautLamage;
	}

	internal static void ChanfreinLamage([MarshalAs(UnmanagedType.U1)] bool ChanfreinLamage)
	{
		m_ChanfreinLamage = ChanfreinLamage;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static bool ChanfreinLamage()
	{
		return (m_ChanfreinLamage);
	}

	internal static void DiamChanfreinLamage(double DiamChanfreinLamage)
	{
		m_DiamChanfreinLamage = DiamChanfreinLamage;
	}

	internal static double DiamChanfreinLamage()
	{
		return (m_DiamChanfreinLamage);
	}

	internal static void AngleChanfLamage(double AngleChanfLamage)
	{
		m_AngleChanfLamage = AngleChanfLamage;
	}

	internal static double AngleChanfLamage()
	{
		return (m_AngleChanfLamage);
	}

	internal static void TolLamageMin(double TolLamageMin)
	{
		m_TolLamageMin = TolLamageMin;
	}

	internal static void TolLamageMax(double TolLamageMax)
	{
		m_TolLamageMax = TolLamageMax;
	}

	internal static void DiamTaraudage(double DiamTaraudage)
	{
		m_DiamTaraudage = DiamTaraudage;
	}

	internal static double DiamTaraudage()
	{
		return (m_DiamTaraudage);
	}

	internal static void HautTaraudageRef(double HautTaraudageRef)
	{
		m_HautTaraudageRef = HautTaraudageRef;
	}

	internal static void HautTaraudageCaclculee(double HautTaraudageCaclculee)
	{
		m_HautTaraudageCaclculee = HautTaraudageCaclculee;
	}

	internal static void PasTaraudage(double PasTaraudage)
	{
		m_PasTaraudage = PasTaraudage;
	}

	internal static void FinTaraudage(int FinTaraudage)
	{
		m_FinTaraudage = FinTaraudage;
	}

	internal static void ChanfEntree([MarshalAs(UnmanagedType.U1)] bool ChanfEntree)
	{
		m_ChanfEntree = ChanfEntree;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static bool ChanfEntree()
	{
		return (m_ChanfEntree);
	}

	internal static void DiamChanfEntree(double DiamChanfEntree)
	{
		m_DiamChanfEntree = DiamChanfEntree;
	}

	internal static double DiamChanfEntree()
	{
		return (m_DiamChanfEntree);
	}

	internal static void AngleChanfEntree(double AngleChanfEntree)
	{
		m_AngleChanfEntree = AngleChanfEntree;
	}

	internal static double AngleChanfEntree()
	{
		return (m_AngleChanfEntree);
	}

	internal static void ChanfBas([MarshalAs(UnmanagedType.U1)] bool ChanfBas)
	{
		m_ChanfBas = ChanfBas;
	}

	[return: MarshalAs(UnmanagedType.U1)]
	internal static bool ChanfBas()
	{
		return (m_ChanfBas);
	}

	internal static void DiamChanfBas(double DiamChanfBas)
	{
		m_DiamChanfBas = DiamChanfBas;
	}

	internal static double DiamChanfBas()
	{
		return (m_DiamChanfBas);
	}

	internal static void AngleChanfBas(double AngleChanfBas)
	{
		m_AngleChanfBas = AngleChanfBas;
	}

	internal static double AngleChanfBas()
	{
		return (m_AngleChanfBas);
	}

	internal static void AngleCone(double AngleCone)
	{
		m_AngleCone = AngleCone;
	}

	internal static void PetitDiam(double PetitDiam)
	{
		m_PetitDiam = PetitDiam;
	}

	internal static double PetitDiam()
	{
		return (m_PetitDiam);
	}

	internal static void GrandDiam(double GrandDiam)
	{
		m_GrandDiam = GrandDiam;
	}

	internal static double GrandDiam()
	{
		return (m_GrandDiam);
	}

	internal static void CentreX(double CentreX)
	{
		m_CentreX = CentreX;
	}

	internal static double CentreX()
	{
		return (m_CentreX);
	}

	internal static void CentreY(double CentreY)
	{
		m_CentreY = CentreY;
	}

	internal static double CentreY()
	{
		return (m_CentreY);
	}

	internal static void CentreZ(double CentreZ)
	{
		m_CentreZ = CentreZ;
	}

	internal static double CentreZ()
	{
		return (m_CentreZ);
	}

	internal static void NormalX(double NormalX)
	{
		m_NormalX = NormalX;
	}

	internal static double NormalX()
	{
		return (m_NormalX);
	}

	internal static void NormalY(double NormalY)
	{
		m_NormalY = NormalY;
	}

	internal static double NormalY()
	{
		return (m_NormalY);
	}

	internal static void NormalZ(double NormalZ)
	{
		m_NormalZ = NormalZ;
	}

	internal static double NormalZ()
	{
		return (m_NormalZ);
	}

	internal static void HauteurTrou(double HauteurTrou)
	{
		m_HauteurTrou = HauteurTrou;
	}

	/// <summary>
	/// Reads the whole file as one string. An exception from opening or reading reaches the caller,
	/// and the using block still disposes the reader.
	/// </summary>
	internal static string LitFicPsl(char* FileName)
	{
		string Contenu;

		// PtrToStringUni stops at the first null character, so the path must be null-terminated.
		using (var StreamRead = new StreamReader(Marshal.PtrToStringUni((IntPtr)(FileName))))
		{
			Contenu = StreamRead.ReadToEnd();

			StreamRead.Close();
		}

		return Contenu;
	}

	/// <summary>
	/// Each call writes one line, ended by the writer's NewLine, so several calls build the file in
	/// order.
	/// </summary>
	internal static void WriteLineTofile(char* ligne, StreamWriter EvvotroWriter)
	{
		string Mystr = Marshal.PtrToStringUni((IntPtr)(ligne));

		EvvotroWriter.WriteLine(Mystr);
	}

	internal static void WriteLineTofile(string ligne, StreamWriter EvvotroWriter)
	{
		EvvotroWriter.WriteLine(ligne);
	}

	/// <summary>
	/// Ends the file with an END element written as two lines, "[END" and "]".
	/// </summary>
	internal static void End_EVVOTRO_File(StreamWriter EvvotroWriter)
	{
		WriteLineTofile("[END", EvvotroWriter);
		WriteLineTofile("]", EvvotroWriter);
	}

	/// <summary>
	/// Elements close with "]", while holes and shapes close with "}".
	/// </summary>
	internal static void End_EVVOTRO_Element(StreamWriter EvvotroWriter)
	{
		WriteLineTofile("]", EvvotroWriter);
	}

	/// <summary>
	/// Returns 1 only when the path names an existing file. A null pointer becomes a null string,
	/// which File.Exists treats as false, so the result is 0.
	/// </summary>
	internal static int Test_X_T_File(char* ParasolidFilePath)
	{
		string X_T_File = Marshal.PtrToStringUni((IntPtr)(ParasolidFilePath));
		if ((System.IO.File.Exists(X_T_File) == false))
		{
			return 0;
		}

		else
		{
			return 1;
		}

	}

	/// <summary>
	/// Writes the same "}" as End_EVVOTRO_Hole; the caller must keep opening and closing lines
	/// paired.
	/// </summary>
	internal static void End_EVVOTRO_Shape(StreamWriter EvvotroWriter)
	{
		WriteLineTofile("}", EvvotroWriter);
	}

	/// <summary>
	/// Every "{HOLE" line must be matched by a later End_EVVOTRO_Hole, which writes the closing "}".
	/// </summary>
	internal static void Begin_EVVOTRO_Hole(StreamWriter EvvotroWriter)
	{
		WriteLineTofile("{HOLE", EvvotroWriter);
	}

	/// <summary>
	/// A boolean takes a line of its own: "BT" for true and "BF" for false.
	/// </summary>
	internal static void WriteBool([MarshalAs(UnmanagedType.U1)] bool Bval, StreamWriter EvvotroWriter)
	{
		if (Bval)
		{
			WriteLineTofile("BT", EvvotroWriter);
		}

		else
		{
			WriteLineTofile("BF", EvvotroWriter);
		}

	}

	internal static void End_EVVOTRO_Hole(StreamWriter EvvotroWriter)
	{
		WriteLineTofile("}", EvvotroWriter);
	}

	/// <summary>
	/// Returns 1 after writing the compressed file, and 0 when the input can't be read whole or
	/// any step throws; every file it opens is closed either way.
	/// </summary>
	internal static int OnCompress(string NameIn, string NameOut)
	{
		try
		{
			byte[] TabIn;

			// The input is shared for reading only, so other readers can keep it open while it is
			// loaded.
			using var FileIn = new FileStream(NameIn, FileMode.Open, FileAccess.Read, FileShare.Read);

			// The whole input is held in one array sized from the file length before any output is
			// created.
			TabIn = new byte[(int)(FileIn.Length)];

			// If the read is short, the method returns 0 without creating the output file.
			if ((FileIn.Read(TabIn, 0, TabIn.Length) != TabIn.Length))
			{
				FileIn.Close();
				return 0;
			}

			FileIn.Close();

			// Passing false for leaveOpen lets the GZipStream own the output FileStream, so
			// closing it also closes the file. FileMode.Create replaces any existing output.
			using var Compressed = new GZipStream(new FileStream(NameOut, FileMode.Create), CompressionMode.Compress, false);

			Compressed.Write(TabIn, 0, TabIn.Length);
			// Closing writes the last compressed block and the gzip trailer; the using
			// declaration's later dispose has no further effect.
			Compressed.Close();

			return 1;
		}

		catch (System.Exception)
		{
			return 0;
		}
	}

	/// <summary>
	/// Returns 1 after writing the decompressed file, and 0 when the input is not compressed or any
	/// step throws; every file it opens is closed either way.
	/// </summary>
	internal static int OnDecompress(string NameIn, string NameOut)
	{
		try
		{
			using var FileIn = new FileStream(NameIn, FileMode.Open);

			byte[] Valinit = new byte[4];

			// Only the first four bytes are needed to tell a plain EVVOTRO text from a compressed
			// one.
			FileIn.Read(Valinit, 0, 4);

			FileIn.Position = 0;

			// These byte values are the ASCII codes of "[FTE" that DebutEvvotro checks, so a plain
			// text file is left alone and no output is written.
			if ((Valinit[0] == 91) && (Valinit[1] == 70) && (Valinit[2] == 84) && (Valinit[3] == 69))
			{
				FileIn.Close();

				// Le fichier n'est pas compressé

				return 0;
			}

			// The decompressor reads from FileIn only when Read is first called, so the file
			// position must be back at 0 before the loop.
			using var Compressed = new GZipStream(FileIn, CompressionMode.Decompress);

			byte[] Temp = new byte[4];

			// Gzip ends with a four-byte trailer that holds the uncompressed length modulo 2^32,
			// stored little-endian. For a 1000-byte original, the bytes E8 03 00 00 give LengthVal
			// = 1000.
			FileIn.Position = (FileIn.Length - 4);

			FileIn.Read(Temp, 0, 4);

			// This position reset is needed. Without it, decompression would start at the trailer
			// rather than at the gzip header.
			FileIn.Position = 0;

			int LengthVal = BitConverter.ToInt32(Temp, 0);

			byte[] AllVal = new byte[LengthVal];

			int iok = 0;

			// Read may return fewer bytes than requested, so the loop keeps asking until LengthVal
			// bytes arrive or the stream returns 0 at its end.
			while (iok < LengthVal)
			{
				int Lu = Compressed.Read(AllVal, iok, LengthVal - iok);

				if (Lu <= 0)
				{
					break;
				}

				iok += Lu;
			}

			// FileMode.Create overwrites an existing output file of the same name.
			using var FileOut = new FileStream(NameOut, FileMode.Create);

			FileOut.Write(AllVal, 0, LengthVal);

			FileOut.Flush();

			FileOut.Close();

			// Closing the GZipStream also closes FileIn, because it was built without leaveOpen.
			Compressed.Close();

			return 1;
		}

		catch (System.Exception)
		{
			return 0;
		}

	}
}
