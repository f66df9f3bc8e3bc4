// Stand-in for C1.Win.C1InputPanel.InputDataNavigator: a tool strip that moves through the rows
// of its data source (the form's currency manager of that source, so bound grids follow), shows
// the position and count, and adds, deletes, applies or cancels a row.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public class InputDataNavigator : InputComponent
    {
        private readonly ToolStrip strip;
        private readonly ToolStripButton first, previous, next, last, addNew, delete, apply, cancel;
        private readonly ToolStripTextBox position;
        private readonly ToolStripLabel count;
        private object dataSource;
        private string dataMember = "";
        private CurrencyManager manager;
        private InputNavigatorItems items = InputNavigatorItems.First | InputNavigatorItems.Previous | InputNavigatorItems.Position
            | InputNavigatorItems.CountLabel | InputNavigatorItems.Next | InputNavigatorItems.Last;

        public InputDataNavigator() : base(new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, Dock = DockStyle.None, AutoSize = true })
        {
            strip = (ToolStrip)Control;
            // The buttons show short text captions and start with no image in this stub, unlike
            // C1's navigator, whose buttons come with images of their own; the Image properties
            // below only put a picture on these text buttons.
            first = Button("|<", m => m.Position = 0, InputNavigatorButton.MoveFirst);
            previous = Button("<", m => m.Position--, InputNavigatorButton.MovePrevious);
            position = new ToolStripTextBox { Width = 40 };
            position.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Enter && manager != null && int.TryParse(position.Text, out int p))
                    manager.Position = p - 1;
            };
            count = new ToolStripLabel();
            next = Button(">", m => m.Position++, InputNavigatorButton.MoveNext);
            last = Button(">|", m => m.Position = m.Count - 1, InputNavigatorButton.MoveLast);
            addNew = Button("+", m => m.AddNew(), InputNavigatorButton.Add);
            delete = Button("x", m => { if (m.Count > 0) m.RemoveAt(m.Position); }, InputNavigatorButton.Delete);
            apply = Button("ok", m => m.EndCurrentEdit(), InputNavigatorButton.Apply);
            cancel = Button("-", m => m.CancelCurrentEdit(), InputNavigatorButton.Cancel);
            strip.Items.AddRange(new ToolStripItem[] { first, previous, position, count, next, last, addNew, delete, apply, cancel });
            strip.BindingContextChanged += (s, e) => Bind();
            Show();
        }

        /// <summary>Raised after a button has done its work on the rows.</summary>
        public event InputNavigatorClickEventHandler ButtonClick;

        private ToolStripButton Button(string text, Action<CurrencyManager> action, InputNavigatorButton which)
        {
            var button = new ToolStripButton(text);
            button.Click += (s, e) =>
            {
                if (manager != null)
                    action(manager);
                ShowPosition();
                ButtonClick?.Invoke(this, new InputNavigatorClickEventArgs(which));
            };
            return button;
        }

        private void Show()
        {
            first.Visible = (items & InputNavigatorItems.First) != 0;
            previous.Visible = (items & InputNavigatorItems.Previous) != 0;
            position.Visible = (items & InputNavigatorItems.Position) != 0;
            count.Visible = (items & InputNavigatorItems.CountLabel) != 0;
            next.Visible = (items & InputNavigatorItems.Next) != 0;
            last.Visible = (items & InputNavigatorItems.Last) != 0;
            addNew.Visible = (items & InputNavigatorItems.AddNew) != 0;
            delete.Visible = (items & InputNavigatorItems.Delete) != 0;
            apply.Visible = (items & InputNavigatorItems.Apply) != 0;
            cancel.Visible = (items & InputNavigatorItems.Cancel) != 0;
        }

        private void Bind()
        {
            if (manager != null)
            {
                manager.PositionChanged -= OnMoved;
                manager.ListChanged -= OnMoved;
            }
            manager = null;
            BindingContext context = strip.BindingContext;
            if (dataSource != null && context != null)
            {
                manager = (CurrencyManager)context[dataSource, dataMember];
                manager.PositionChanged += OnMoved;
                manager.ListChanged += OnMoved;
            }
            ShowPosition();
        }

        private void OnMoved(object sender, EventArgs e) => ShowPosition();

        private void ShowPosition()
        {
            int total = manager?.Count ?? 0;
            position.Text = total == 0 ? "0" : (manager.Position + 1).ToString();
            count.Text = string.Format(CountLabelFormat, total);
        }

        public object DataSource
        {
            get => dataSource;
            set
            {
                dataSource = value;
                Bind();
            }
        }

        public string DataMember
        {
            get => dataMember;
            set
            {
                dataMember = value ?? "";
                Bind();
            }
        }

        public void SetDataBinding(object dataSource, string dataMember)
        {
            this.dataSource = dataSource;
            DataMember = dataMember;
        }

        public InputNavigatorItems NavigatorItems
        {
            get => items;
            set
            {
                items = value;
                Show();
            }
        }

        /// <summary>The currency manager of the data source, whose current row the navigator shows.</summary>
        public CurrencyManager CurrencyManager => manager;

        /// <summary>The index of the current row.</summary>
        public int Position
        {
            get => manager?.Position ?? -1;
            set
            {
                if (manager != null)
                    manager.Position = value;
            }
        }

        /// <summary>
        /// ElementHeight is only kept in this stub: nothing here reads it, unlike C1's navigator,
        /// which sizes its elements by it.
        /// </summary>
        public int ElementHeight { get; set; }

        public string CountLabelFormat { get; set; } = "of {0}";

        public Image AddNewImage { get => addNew.Image; set => addNew.Image = value; }
        public Image ApplyImage { get => apply.Image; set => apply.Image = value; }
        public Image CancelImage { get => cancel.Image; set => cancel.Image = value; }
        public Image DeleteImage { get => delete.Image; set => delete.Image = value; }
        public Image MoveFirstImage { get => first.Image; set => first.Image = value; }
        public Image MoveLastImage { get => last.Image; set => last.Image = value; }
        public Image MoveNextImage { get => next.Image; set => next.Image = value; }
        public Image MovePreviousImage { get => previous.Image; set => previous.Image = value; }

        public string AddNewToolTip { get => addNew.ToolTipText; set => addNew.ToolTipText = value; }
        public string ApplyToolTip { get => apply.ToolTipText; set => apply.ToolTipText = value; }
        public string CancelToolTip { get => cancel.ToolTipText; set => cancel.ToolTipText = value; }
        public string DeleteToolTip { get => delete.ToolTipText; set => delete.ToolTipText = value; }
        public string MoveFirstToolTip { get => first.ToolTipText; set => first.ToolTipText = value; }
        public string MoveLastToolTip { get => last.ToolTipText; set => last.ToolTipText = value; }
        public string MoveNextToolTip { get => next.ToolTipText; set => next.ToolTipText = value; }
        public string MovePreviousToolTip { get => previous.ToolTipText; set => previous.ToolTipText = value; }
    }
}
