namespace Tx4oleLib {

    /// <summary>
    /// Numbers are the attribute ids the control expects; reordering or renumbering breaks calls.
    /// Per-side values 5 to 12 refine the combined border width and text gap.
    /// </summary>
    public enum TableCellAttributeConstants {
        txTableCellHorizontalPos = 0,   // Horizontal position of the cell
        txTableCellHorizontalExt = 1,   // Width of the cell
        txTableCellBorderWidth = 2,     // Border width of the cell
        txTableCellTextGap = 3,         // Text gap of the cell
        txTableCellBackColor = 4,       // Cell background color
        txTableCellLeftBorderWidth = 5,     // Left side border width
        txTableCellTopBorderWidth = 6,      // Top side border width
        txTableCellRightBorderWidth = 7,    // Right side border width
        txTableCellBottomBorderWidth = 8,   // Bottom side border width
        txTableCellLeftTextGap = 9,         // Left side text gap
        txTableCellTopTextGap = 10,         // Top side text gap
        txTableCellRightTextGap = 11,       // Right side text gap
        txTableCellBottomTextGap = 12,      // Bottom side text gap
        txTableCellVertAlign = 13			// Vertical text alignment
	}
}
