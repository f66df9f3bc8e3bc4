// Part of the DevExpress data access stand-in, no DevExpress type: what a SqlDataSource gives a
// BindingSource as its list. Each query result is a member named for the query; a member asked
// for before its query is added (the designer may bind before it adds the queries) gets its
// table then, so the binding keeps its data member.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Linq;

namespace DevExpress.DataAccess.Sql
{
    internal sealed class QueryResults : ArrayList, ITypedList
    {
        private readonly SqlDataSource owner;

        public QueryResults(SqlDataSource owner)
        {
            this.owner = owner;
            Add(this);
        }

        public string GetListName(PropertyDescriptor[] listAccessors) => owner.Name ?? "";

        public PropertyDescriptorCollection GetItemProperties(PropertyDescriptor[] listAccessors) =>
            new Members(owner, owner.ResultNames().Select(name => (PropertyDescriptor)new Member(owner, name)).ToArray());

        private sealed class Members : PropertyDescriptorCollection
        {
            private readonly SqlDataSource owner;

            public Members(SqlDataSource owner, PropertyDescriptor[] members) : base(members)
            {
                this.owner = owner;
            }

            public override PropertyDescriptor Find(string name, bool ignoreCase)
            {
                owner.AddResult(name);
                return new Member(owner, name);
            }
        }

        private sealed class Member : PropertyDescriptor
        {
            private readonly SqlDataSource owner;

            public Member(SqlDataSource owner, string name) : base(name, null)
            {
                this.owner = owner;
            }

            public override Type ComponentType => typeof(QueryResults);
            public override bool IsReadOnly => true;
            public override Type PropertyType => typeof(DataView);
            public override object GetValue(object component) => owner.Result(Name).DefaultView;
            public override bool CanResetValue(object component) => false;
            public override void ResetValue(object component) { }
            public override void SetValue(object component, object value) => throw new NotSupportedException();
            public override bool ShouldSerializeValue(object component) => false;
        }
    }
}
