namespace Point_Of_Sale.Migrations
{
    using Controllers;
    using System.Data.Entity;
    using System.Data.Entity.Migrations;
    using System.Linq;

    /// <summary>
    /// The database is built from the models by automatic migration (DataContext starts it; the
    /// old explicit migrations are left out of the build). Seed adds the first administrator and
    /// customer 1 while none exists.
    /// </summary>
    internal sealed class Configuration : DbMigrationsConfiguration<Controllers.DataContext>
    {
        public Configuration()
        {
            AutomaticMigrationsEnabled = true;
        }

        protected override void Seed(Controllers.DataContext context)
        {
            if (!context.Users.Any()) context.Users.Add(new Models.User { UserName = "المدير", FullName = "المدير", Password = "admin", AllowInventory = true, AllowStaff = true, AllowSale = true });
            if (!context.Customers.Any()) context.Customers.Add(new Models.Customer { Name = "عميل نقدي" });
        }
    }
}
