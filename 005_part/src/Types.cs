/// <summary>
/// The hole's type and end type, which Module1 stores; the code names none of their values.
/// </summary>
internal enum TypeTrou_e
{
}

internal enum TypeBout_e
{
}

/// <summary>
/// Handed in by pointer by the program that loads this part; nothing here reads a field of either.
/// </summary>
internal struct T_Hole
{
}

internal struct Sw_To_EvvotroApp
{
}
