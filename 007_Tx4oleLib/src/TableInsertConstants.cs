namespace Tx4oleLib {

    /// <summary>
    /// Values are passed straight to the native control, so they must keep these numbers.
    /// </summary>
    public enum TableInsertConstants{
        txTableInsertInFront = 1, // Insert row(or column) in front of the cursor
        txTableInsertAfter = 2    // Insert row(or column) after the cursor
    }
}
