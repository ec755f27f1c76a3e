namespace InstrumentPropertiesNewMode
{
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A read-only grid of labels inside a group box: a bold header row, then the data rows. Rows
    /// and columns count from 0; the header is not a data row.
    /// </summary>
    public class QUAREVIAMiniGrid
    {
        private const int TopInset = 18;
        private const int RowHeight = 17;

        /// <summary>
        /// Row 0 holds the header cells, rows 1 to Rows the data cells.
        /// </summary>
        private readonly Label[,] m_Cells;
        private readonly GroupBox m_Container;

        public QUAREVIAMiniGrid(int columns, int rows, GroupBox container)
        {
            m_Container = container;
            m_Cells = new Label[rows + 1, columns];
            for (int r = 0; r <= rows; r++)
            {
                for (int c = 0; c < columns; c++)
                {
                    Label cell = new Label();
                    cell.UseMnemonic = false;
                    cell.AutoSize = false;
                    cell.SetBounds(0, TopInset + r * RowHeight, (container.ClientSize.Width - 16) / columns, RowHeight);
                    if (r == 0)
                    {
                        cell.Font = new Font(container.Font, FontStyle.Bold);
                    }
                    m_Cells[r, c] = cell;
                    container.Controls.Add(cell);
                }
            }
            Arrange();
        }

        public int Rows
        {
            get { return m_Cells.GetLength(0) - 1; }
        }

        /// <summary>
        /// The cell of a data row, the same label each time.
        /// </summary>
        public Label this[int row, int col]
        {
            get { return m_Cells[row + 1, col]; }
        }

        /// <summary>
        /// Setting a width moves the columns to its right.
        /// </summary>
        public void SetColumnWidth(int col, int width)
        {
            for (int r = 0; r <= Rows; r++)
            {
                m_Cells[r, col].Width = width;
            }
            Arrange();
        }

        public void SetColumnAlign(int col, ContentAlignment align)
        {
            for (int r = 0; r <= Rows; r++)
            {
                m_Cells[r, col].TextAlign = align;
            }
        }

        public void SetHeaderValue(int col, string text)
        {
            m_Cells[0, col].Text = text;
        }

        /// <summary>
        /// Blanks every data cell; the headers stay.
        /// </summary>
        public void Clear()
        {
            for (int c = 0; c < m_Cells.GetLength(1); c++)
            {
                ClearColumn(c);
            }
        }

        public void ClearColumn(int col)
        {
            for (int r = 1; r <= Rows; r++)
            {
                m_Cells[r, col].Text = "";
            }
        }

        /// <summary>
        /// Places the columns side by side, centred in the group box.
        /// </summary>
        private void Arrange()
        {
            int total = 0;
            for (int c = 0; c < m_Cells.GetLength(1); c++)
            {
                total += m_Cells[0, c].Width;
            }
            int x = (m_Container.ClientSize.Width - total) / 2;
            for (int c = 0; c < m_Cells.GetLength(1); c++)
            {
                for (int r = 0; r <= Rows; r++)
                {
                    m_Cells[r, c].Left = x;
                }
                x += m_Cells[0, c].Width;
            }
        }
    }
}
