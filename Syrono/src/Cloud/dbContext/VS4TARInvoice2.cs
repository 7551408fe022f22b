/*
 * Maps rows of the table dbo.VS4TARInvoice2 to objects through LINQ to SQL mapping attributes, one
 * property per column, with the invoice number and line number together forming the primary key.
 * Each property reads and writes a private backing field named in its Column attribute's Storage.
 * Each setter acts only when the new value differs from the stored one. It then raises
 * PropertyChanging, assigns the field, and raises PropertyChanged with the property's name. Those
 * events let a data context or UI binding see an edit before and after it happens.
 */
namespace Syrono.Cloud.dbContext
{
    using System;
    using System.ComponentModel.DataAnnotations;
    using System.Data;
    using System.Data.Entity;
    using System.Data.Entity.ModelConfiguration.Conventions;
    using System.Data.Linq.Mapping;

    /// <summary>
    /// The Table attribute binds the class to dbo.VS4TARInvoice2. Implementing both notification
    /// interfaces lets a LINQ to SQL change tracker learn of an edit through events before the
    /// field is overwritten.
    /// </summary>
    [Table(Name = "dbo.VS4TARInvoice2")]
    public class VS4TARInvoice2 : System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    {
        /// <summary>
        /// Backing field for the first key column; it is null until set, even though the column is
        /// declared NOT NULL.
        /// </summary>
        private string _TIv2TIvoNo;

        /// <summary>
        /// Backing field for the second key column; as an int it starts at 0 rather than null.
        /// </summary>
        private int _TIv2Ln;

        /// <summary>
        /// Nullable so that a NULL in the DateTime column round-trips as null instead of a default
        /// date.
        /// </summary>
        private System.Nullable<System.DateTime> _TIv2ShipDate;

        private string _TIv2Vessel;

        private string _TIv2IDC;

        private string _TIv2ILCNo;

        /// <summary>
        /// Nullable short matches the SmallInt column, so any value outside -32768 to 32767 cannot
        /// be stored here at all.
        /// </summary>
        private System.Nullable<short> _TIv2Flag1;

        private System.Nullable<short> _TIv2Flag2;

        /// <summary>
        /// Despite the flag name this field holds a nullable DateTime, matching its DateTime
        /// column, unlike the two short flags above.
        /// </summary>
        private System.Nullable<System.DateTime> _TIv2Flag3;

        private string _TIv2BLNo;

        private string _TIv2TruckNo;

        private string _TIv2TSDVNo;

        private System.Nullable<short> _TIv2LogisticType;

        private string _TIv2ParkNo;

        private string _TIv2CardNo;

        private string _TIv2TCntNo;

        private string _TIv2TAPNCode;

        private string _TIv2TAPUCode;

        private string _TIv2TAPNCode2;

        private string _TIv2GuideText;

        private string _TIv2TNalCode;

        /// <summary>
        /// Leaves every field at its default, so a new instance has null strings and dates and a
        /// line number of 0.
        /// </summary>
        public VS4TARInvoice2()
        {
        }

        /// <summary>
        /// First part of the composite key; CanBeNull false tells the mapper the column rejects
        /// NULL, but the setter itself checks neither null nor the 30-character length.
        /// </summary>
        [Column(Storage = "_TIv2TIvoNo", DbType = "NVarChar(30) NOT NULL", CanBeNull = false, IsPrimaryKey = true)]
        public string TIv2TIvoNo
        {
            get
            {
                return this._TIv2TIvoNo;
            }
            set
            {
                // String != compares contents, so assigning "A1" over an existing "A1" raises no
                // events and marks nothing as changed.
                if ((this._TIv2TIvoNo != value))
                {
                    // Changing is raised before the assignment so listeners can still read the old
                    // value; Changed follows only after the field holds the new one.
                    this.SendPropertyChanging();
                    this._TIv2TIvoNo = value;
                    // The name passed must match the property name exactly, because handlers use
                    // it to tell which member changed; renaming the property requires renaming
                    // this string.
                    this.SendPropertyChanged("TIv2TIvoNo");
                }
            }
        }

        [Column(Storage = "_TIv2Ln", DbType = "Int NOT NULL", IsPrimaryKey = true)]
        public int TIv2Ln
        {
            get
            {
                return this._TIv2Ln;
            }
            set
            {
                // Plain int comparison, so setting 0 on a fresh instance raises nothing because
                // the field already holds 0.
                if ((this._TIv2Ln != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2Ln = value;
                    this.SendPropertyChanged("TIv2Ln");
                }
            }
        }

        [Column(Storage = "_TIv2ShipDate", DbType = "DateTime")]
        public System.Nullable<System.DateTime> TIv2ShipDate
        {
            get
            {
                return this._TIv2ShipDate;
            }
            set
            {
                // The lifted != on a nullable compares null with null as equal and null with a
                // date as unequal, so only a real change raises the events.
                if ((this._TIv2ShipDate != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2ShipDate = value;
                    this.SendPropertyChanged("TIv2ShipDate");
                }
            }
        }

        /// <summary>
        /// The column allows up to 100 characters, wider than most text columns here, which take
        /// 30.
        /// </summary>
        [Column(Storage = "_TIv2Vessel", DbType = "NVarChar(100)")]
        public string TIv2Vessel
        {
            get
            {
                return this._TIv2Vessel;
            }
            set
            {
                if ((this._TIv2Vessel != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2Vessel = value;
                    this.SendPropertyChanged("TIv2Vessel");
                }
            }
        }

        [Column(Storage = "_TIv2IDC", DbType = "NVarChar(30)")]
        public string TIv2IDC
        {
            get
            {
                return this._TIv2IDC;
            }
            set
            {
                if ((this._TIv2IDC != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2IDC = value;
                    this.SendPropertyChanged("TIv2IDC");
                }
            }
        }

        [Column(Storage = "_TIv2ILCNo", DbType = "NVarChar(30)")]
        public string TIv2ILCNo
        {
            get
            {
                return this._TIv2ILCNo;
            }
            set
            {
                if ((this._TIv2ILCNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2ILCNo = value;
                    this.SendPropertyChanged("TIv2ILCNo");
                }
            }
        }

        /// <summary>
        /// SmallInt maps to short, and a NULL in the column becomes null here rather than 0.
        /// </summary>
        [Column(Storage = "_TIv2Flag1", DbType = "SmallInt")]
        public System.Nullable<short> TIv2Flag1
        {
            get
            {
                return this._TIv2Flag1;
            }
            set
            {
                if ((this._TIv2Flag1 != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2Flag1 = value;
                    this.SendPropertyChanged("TIv2Flag1");
                }
            }
        }

        [Column(Storage = "_TIv2Flag2", DbType = "SmallInt")]
        public System.Nullable<short> TIv2Flag2
        {
            get
            {
                return this._TIv2Flag2;
            }
            set
            {
                if ((this._TIv2Flag2 != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2Flag2 = value;
                    this.SendPropertyChanged("TIv2Flag2");
                }
            }
        }

        /// <summary>
        /// Stored as a nullable date, so callers must assign a DateTime, not a numeric flag value.
        /// </summary>
        [Column(Storage = "_TIv2Flag3", DbType = "DateTime")]
        public System.Nullable<System.DateTime> TIv2Flag3
        {
            get
            {
                return this._TIv2Flag3;
            }
            set
            {
                if ((this._TIv2Flag3 != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2Flag3 = value;
                    this.SendPropertyChanged("TIv2Flag3");
                }
            }
        }

        [Column(Storage = "_TIv2BLNo", DbType = "NVarChar(30)")]
        public string TIv2BLNo
        {
            get
            {
                return this._TIv2BLNo;
            }
            set
            {
                if ((this._TIv2BLNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2BLNo = value;
                    this.SendPropertyChanged("TIv2BLNo");
                }
            }
        }

        [Column(Storage = "_TIv2TruckNo", DbType = "NVarChar(30)")]
        public string TIv2TruckNo
        {
            get
            {
                return this._TIv2TruckNo;
            }
            set
            {
                if ((this._TIv2TruckNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TruckNo = value;
                    this.SendPropertyChanged("TIv2TruckNo");
                }
            }
        }

        [Column(Storage = "_TIv2TSDVNo", DbType = "NVarChar(30)")]
        public string TIv2TSDVNo
        {
            get
            {
                return this._TIv2TSDVNo;
            }
            set
            {
                if ((this._TIv2TSDVNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TSDVNo = value;
                    this.SendPropertyChanged("TIv2TSDVNo");
                }
            }
        }

        /// <summary>
        /// Another nullable SmallInt column; no range or set of allowed codes is checked in this
        /// class.
        /// </summary>
        [Column(Storage = "_TIv2LogisticType", DbType = "SmallInt")]
        public System.Nullable<short> TIv2LogisticType
        {
            get
            {
                return this._TIv2LogisticType;
            }
            set
            {
                if ((this._TIv2LogisticType != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2LogisticType = value;
                    this.SendPropertyChanged("TIv2LogisticType");
                }
            }
        }

        [Column(Storage = "_TIv2ParkNo", DbType = "NVarChar(30)")]
        public string TIv2ParkNo
        {
            get
            {
                return this._TIv2ParkNo;
            }
            set
            {
                if ((this._TIv2ParkNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2ParkNo = value;
                    this.SendPropertyChanged("TIv2ParkNo");
                }
            }
        }

        /// <summary>
        /// This column is limited to 15 characters, half the 30 allowed in the neighbouring code
        /// columns.
        /// </summary>
        [Column(Storage = "_TIv2CardNo", DbType = "NVarChar(15)")]
        public string TIv2CardNo
        {
            get
            {
                return this._TIv2CardNo;
            }
            set
            {
                if ((this._TIv2CardNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2CardNo = value;
                    this.SendPropertyChanged("TIv2CardNo");
                }
            }
        }

        [Column(Storage = "_TIv2TCntNo", DbType = "NVarChar(30)")]
        public string TIv2TCntNo
        {
            get
            {
                return this._TIv2TCntNo;
            }
            set
            {
                if ((this._TIv2TCntNo != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TCntNo = value;
                    this.SendPropertyChanged("TIv2TCntNo");
                }
            }
        }

        [Column(Storage = "_TIv2TAPNCode", DbType = "NVarChar(30)")]
        public string TIv2TAPNCode
        {
            get
            {
                return this._TIv2TAPNCode;
            }
            set
            {
                if ((this._TIv2TAPNCode != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TAPNCode = value;
                    this.SendPropertyChanged("TIv2TAPNCode");
                }
            }
        }

        [Column(Storage = "_TIv2TAPUCode", DbType = "NVarChar(30)")]
        public string TIv2TAPUCode
        {
            get
            {
                return this._TIv2TAPUCode;
            }
            set
            {
                if ((this._TIv2TAPUCode != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TAPUCode = value;
                    this.SendPropertyChanged("TIv2TAPUCode");
                }
            }
        }

        [Column(Storage = "_TIv2TAPNCode2", DbType = "NVarChar(30)")]
        public string TIv2TAPNCode2
        {
            get
            {
                return this._TIv2TAPNCode2;
            }
            set
            {
                if ((this._TIv2TAPNCode2 != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TAPNCode2 = value;
                    this.SendPropertyChanged("TIv2TAPNCode2");
                }
            }
        }

        [Column(Storage = "_TIv2GuideText", DbType = "NVarChar(100)")]
        public string TIv2GuideText
        {
            get
            {
                return this._TIv2GuideText;
            }
            set
            {
                if ((this._TIv2GuideText != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2GuideText = value;
                    this.SendPropertyChanged("TIv2GuideText");
                }
            }
        }

        /// <summary>
        /// Last mapped column; every setter above follows the same compare, notify, assign, notify
        /// sequence.
        /// </summary>
        [Column(Storage = "_TIv2TNalCode", DbType = "NVarChar(30)")]
        public string TIv2TNalCode
        {
            get
            {
                return this._TIv2TNalCode;
            }
            set
            {
                if ((this._TIv2TNalCode != value))
                {
                    this.SendPropertyChanging();
                    this._TIv2TNalCode = value;
                    this.SendPropertyChanged("TIv2TNalCode");
                }
            }
        }

        /// <summary>
        /// Raised by SendPropertyChanging just before any mapped field changes.
        /// </summary>
        public event System.ComponentModel.PropertyChangingEventHandler PropertyChanging;

        /// <summary>
        /// Raised by SendPropertyChanged just after a mapped field changes, carrying that
        /// property's name.
        /// </summary>
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// With no subscribers the delegate is null and nothing is raised. Handlers receive the
        /// shared args whose property name is empty, so this event says that the entity is about to
        /// change, not which property.
        /// </summary>
        protected virtual void SendPropertyChanging()
        {
            if ((this.PropertyChanging != null))
            {
                this.PropertyChanging(this, emptyChangingEventArgs);
            }
        }

        /// <summary>
        /// Allocates fresh event args on each call with the given name, unlike the changing event,
        /// which reuses one shared instance.
        /// </summary>
        protected virtual void SendPropertyChanged(System.String propertyName)
        {
            if ((this.PropertyChanged != null))
            {
                this.PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// Created once when the type initializes and reused by every instance and every changing
        /// notification, which avoids an allocation per edit.
        /// </summary>
        private static System.ComponentModel.PropertyChangingEventArgs emptyChangingEventArgs = new System.ComponentModel.PropertyChangingEventArgs(String.Empty);
    }
}
