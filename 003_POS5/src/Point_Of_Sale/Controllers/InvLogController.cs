/*
 * Shows every inventory log row in the InvLog window's grid and keeps the edit-count label equal
 * to the rows shown. The constructor loads at once through its own DataContext; Refresh only
 * redraws the bound list, RefreshAll rereads the table, and each path ends in UpdateSummary.
 */
using Point_Of_Sale.Models;
using System;
using System.Linq;

namespace Point_Of_Sale.Controllers
{
    public class InvLogController
    {
        public Controllers.DataContext _Context;
        public Views.InvLog Window;
        public InvLogController(Views.InvLog Win)
        {
            _Context = new DataContext();
            Window = Win;
            LoadInventoryLogs();
        }


        private void LoadInventoryLogs()
        {
            Window.InventoryLogGrid.ItemsSource = _Context.InventoryLogs.ToList();
            UpdateSummary();
        }

        internal void Refresh()
        {
            Window.InventoryLogGrid.Items.Refresh();
            UpdateSummary();
        }

        internal void RefreshAll()
        {
            Window.InventoryLogGrid.ItemsSource = null;
            Window.InventoryLogGrid.ItemsSource = _Context.InventoryLogs.ToList();
            UpdateSummary();
        }

        internal void UpdateSummary()
        {
            // Counts the grid's items, so the label reflects whatever list is bound at that
            // moment.
            this.Window.NumberOfEditsLabel.Content = (Window.InventoryLogGrid.Items.Count).ToString();
        }

        internal void Dispose()
        {
            this._Context.Dispose();
        }
    }
}
