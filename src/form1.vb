Option Strict Off
Option Explicit On

Imports System.Data.OleDb

''' <summary>
''' Windows form that rewrites the simulation model from the first parameter row, starts the
''' external simulator on it, opens the parameter database for editing, and summarises the stay
''' lengths the model wrote. The three button handlers do not depend on each other. The summary
''' reads whatever results file the last simulator run left behind.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' InitializeComponent must run before any handler uses the adapter, data set, buttons or text
    ''' boxes that it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point. Windows Forms requires the single-threaded apartment attribute, and
    ''' Application.Run blocks until the form closes.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' The form instance built here is the only one, so the handlers below share its data set
        ' and text boxes.
        Application.Run(New Form1)
    End Sub

    ''' <summary>
    ''' Reads one parameter row and converts the day-based values to minutes. It then prints the
    ''' model's DEFINE, DISPLAY and DETAIL sections and a closing batch command. Only the DETAIL
    ''' section embeds database values; the rest is fixed text. Button1 relies on this method
    ''' finishing, and closing the file, before it starts the simulator.
    ''' </summary>
    Private Sub Generate_LST()
        ' Every parameter is held as Double. Under Option Strict Off each assignment from the
        ' row's Object value converts implicitly, so a DBNull or non-numeric field raises an
        ' InvalidCastException.
        Dim Dauer_E_Untersuchung As Double
        Dim Zeitraum As Double
        Dim Verhältnis_E_Untersuchung As Double
        Dim Dauer_OP As Double
        Dim Beobachtung_OP As Double
        Dim Patienten_pro_Tag As Double
        Dim Anzahl_Betten As Double
        Dim Verhältnis_Postop As Double
        Dim Dauer_N_Untersuchung As Double
        Dim Verhältnis_n_BO_GE As Double
        Dim Verhältnis_n_BO_OP As Double

        ' Clearing first means the values below come only from this read, not from rows left over
        ' from an earlier click, so edits made in the database show up in the next model.
        KrK_Daten1.Clear()
        OleDbDataAdapter1.Fill(KrK_Daten1)

        ' Only the first row of Daten_krhs is used, so the table must hold at least one row.
        With KrK_Daten1.Daten_krhs.Rows(0)
            Anzahl_Betten = .Item("Anzahl_Betten")

            Zeitraum = .Item("Beobachtungszeit")
            ' Days become model minutes through 24*60. For example, 3 days becomes 4320. The whole
            ' model uses 1440 units per day.
            Zeitraum = Zeitraum * 24 * 60

            Patienten_pro_Tag = .Item("Patienten_pro_Tag")

            ' The three durations are written unconverted, so they must already be stored in model
            ' minutes.
            Dauer_E_Untersuchung = .Item("Dauer_E_Untersuchung")

            Dauer_OP = .Item("Dauer_OP")

            Beobachtung_OP = .Item("Beobachtung_OP")
            ' Same day-to-minute conversion: 2 days becomes 2880.
            Beobachtung_OP = Beobachtung_OP * 24 * 60

            Dauer_N_Untersuchung = .Item("Dauer_N_Untersuchung")

            ' These four ratios are compared against IUNIFORM (0,100,1) draws in the model, so
            ' they act as percentages from 0 to 100.
            Verhältnis_E_Untersuchung = .Item("Verhältnis_E_Untersuchung")
            Verhältnis_Postop = .Item("Verhältnis_Postop")
            Verhältnis_n_BO_GE = .Item("Verhältnis_n_BO_GE")
            Verhältnis_n_BO_OP = .Item("Verhältnis_n_BO_OP")
        End With

        ' File number 1 is opened for output, which replaces any existing Krankenhaus.wcl. Button3
        ' uses number 2, so the two handles never collide.
        FileOpen(1, Application.StartupPath & "\Krankenhaus.wcl", OpenMode.Output)

        ' The header, options and display blocks up to DETAIL are constant text; no database value
        ' enters them.
        PrintLine(1, "DESIGNER_PAGES : 1,0")
        PrintLine(1, "")
        PrintLine(1, "  DESIGNER_PAGE : Standard,Standard,0")
        PrintLine(1, "  END_PAGE")
        PrintLine(1, "")
        PrintLine(1, "END_PAGES")
        PrintLine(1, "")


        ' DEFINE declares every element by name and type. The DISPLAY and DETAIL sections refer to
        ' these exact names, so a rename must be made in all three places.
        PrintLine(1, "DEFINE")
        PrintLine(1, "")

        PrintLine(1, "  PART: Patient,Variable attributes;")
        PrintLine(1, "  BUFFER: Warteraum_E_Untersuchung,1,1000;")
        PrintLine(1, "  MACHINE: E_Untersuchung,1,Single,0,0;")
        PrintLine(1, "  ATTRIBUTE: Zustand,1,String,1;")
        PrintLine(1, "  BUFFER: Station_OP,1,100;")
        PrintLine(1, "  ATTRIBUTE: Dringlichkeit,1,Integer,1;")
        PrintLine(1, "  ATTRIBUTE: vwzeit,1,Real,1;")
        ' The refusal buffer is far larger than the two ward buffers so that refused patients
        ' never block the first examination.
        PrintLine(1, "  BUFFER: Notaufnahme,1,10000;")
        PrintLine(1, "  BUFFER: Station_Beobachtung,1,100;")
        PrintLine(1, "  MACHINE: OP,1,Single,0,0;")
        PrintLine(1, "  MACHINE: N_Untersuchung,1,Single,0,0;")
        PrintLine(1, "  ATTRIBUTE: Eintrittszeit,1,Integer,1;")
        ' Anzahl_Patienten is the bed occupancy count. Zählen raises it when a patient is admitted
        ' to a ward, and the Out action of N_Untersuchung lowers it on discharge.
        PrintLine(1, "  VARIABLE: Anzahl_Patienten,1,1,Integer;")
        PrintLine(1, "  FUNCTION: Zählen:Integer,0,;")
        PrintLine(1, "  FILE: Ergebnisse,Write;")
        PrintLine(1, "")
        PrintLine(1, "END DEFINE")
        PrintLine(1, "")

        PrintLine(1, "")
        PrintLine(1, "REPORT_MODE ON_SHIFT_TIME TEXT STANDARD")
        PrintLine(1, "")

        PrintLine(1, "DISPLAY")
        PrintLine(1, "  OPTIONS")
        PrintLine(1, "    TIME_SCALE FACTOR : 1.00,Off;")
        PrintLine(1, "    WALK TIME : 13;")
        PrintLine(1, "    TIME INCREMENT : 1;")
        PrintLine(1, "    BATCH INCREMENT : 10;")
        PrintLine(1, "    MULTIPLE_DESIGNER_OPTION : Off;")
        PrintLine(1, "    WARNING SUPPRESSION : Off;")
        PrintLine(1, "    FAST_GRAPHICS : Off;")
        PrintLine(1, "    BUFFERED_PATH_DISPLAY : Off;")
        PrintLine(1, "    BUFFERED_WALK : On;")
        PrintLine(1, "    BUFFERED_METAFILE_DRAWING : Off;")
        PrintLine(1, "    BUFFERED_METAFILE_DRAWN_TRANSPARENT : Off;")
        PrintLine(1, "    STEP_DELAY : 0.5;")
        PrintLine(1, "    MINIMUM_STEPS : 4;")
        PrintLine(1, "    MAXIMUM_STEPS : 2000;")
        PrintLine(1, "    BUFFERED_GRAPHICS : Off;")
        PrintLine(1, "    BUFFERING_UPDATE_INTERVAL : 25;")
        PrintLine(1, "    BIDIRECTIONAL_PATHS : On;")
        PrintLine(1, "    PSEUDO_PATHS : On;")
        PrintLine(1, "    MULTIPLE_PATHS : On;")
        PrintLine(1, "    FASTEST_ROUTE : Off;")
        PrintLine(1, "    WALK_TO_IDLE : Off;")
        PrintLine(1, "    WALK_TO_COLLECT_PARTS : Off;")
        PrintLine(1, "    PSEUDO_TRAVERSE_TIME: 1.0;")
        PrintLine(1, "    PSEUDO_UPDATE_INTERVAL: 0.1;")
        PrintLine(1, "    COORDINATE_CONVERSION_ENABLED : Off;")
        PrintLine(1, "    COORDINATE_DROP_POINT : Off;")
        PrintLine(1, "    COORDINATE_CONVERSION_FACTOR : 1;")
        PrintLine(1, "    COORDINATE_BASE_POSITION : 100,100;")
        PrintLine(1, "    COORDINATE_LABEL : ;")
        PrintLine(1, "    WINDOW_COORDINATES : Off;")
        PrintLine(1, "    WALK_RATE : 1;")
        PrintLine(1, "    PSEUDO_PATH_DISPLAY_SIZE : 2;")
        PrintLine(1, "    BOX_COORDINATES : On;")
        PrintLine(1, "    COORDINATE_DECIMAL_PLACES : 2;")
        PrintLine(1, "    REFERENCE_POINT_DISTANCE_DISPLAY : Coordinates;")
        PrintLine(1, "    PATH_EDIT_COLOR: RGB(0,0,0);")
        PrintLine(1, "    PATH_LABEL_COLOR: RGB(0,0,0);")
        PrintLine(1, "    PATH_LABEL_FONT: -11,0,0,0,400,0,0,0,0,3,2,1,0,Times New Roman;")
        PrintLine(1, "  END OPTIONS")
        PrintLine(1, "  DEFAULTS")
        PrintLine(1, "    NAME COLOR: RGB(0,0,0);")
        PrintLine(1, "    BACKGROUND COLOR: RGB(255,255,255);")
        PrintLine(1, "    TEXT SIZE: Standard;")
        PrintLine(1, "    PART DISPLAY SIZE: 1;")
        PrintLine(1, "    LABOR DISPLAY SIZE: 1;")
        PrintLine(1, "    VEHICLE DISPLAY SIZE: 1;")
        PrintLine(1, "    CONVEYOR: GAPS: 96,....;")
        PrintLine(1, "    TRACK: GAPS: 16,....;")
        PrintLine(1, "    MACHINE: GAPS: 45,....;")
        PrintLine(1, "    FONT: -13,0,0,0,400,0,0,0,0,3,2,1,0,Arial;")
        PrintLine(1, "    LINE COLOR: RGB(0,0,0);")
        PrintLine(1, "    RULES BY MOUSE LINE COLOR: RGB(0,0,0);")
        PrintLine(1, "  END DEFAULTS")
        PrintLine(1, "")
        ' The clock multiples group 60 base units, then 24, then 7. This matches the minute-based
        ' conversions done above.
        PrintLine(1, "  CLOCK")
        PrintLine(1, "    UNIT : :;")
        PrintLine(1, "    MULTIPLE : 1,Zeit ,60,0;")
        PrintLine(1, "    MULTIPLE : 2,Tag  ,24,1;")
        PrintLine(1, "    MULTIPLE : 3,Woche ,7,1;")
        PrintLine(1, "    RATIO : 60:1;")
        PrintLine(1, "    DISPLAY : USER;")
        PrintLine(1, "    FONT: -19,0,0,0,700,0,0,0,0,3,2,1,0,Arial;")
        PrintLine(1, "  END CLOCK")
        PrintLine(1, "")
        PrintLine(1, "  GRID")
        PrintLine(1, "    HORIZONTAL SPACING : 8;")
        PrintLine(1, "    VERTICAL SPACING : 8;")
        PrintLine(1, "    PRIMARY LINE COLOR : RGB(210,210,210);")
        PrintLine(1, "    SECONDARY LINE COLOR : RGB(163,163,163);")
        PrintLine(1, "    SECONDARY LINE INCREMENT : 10;")
        PrintLine(1, "    SECONDARY LINES : On;")
        PrintLine(1, "    DISPLAY : On;")
        PrintLine(1, "    STYLE : Lines;")
        PrintLine(1, "  END GRID")
        PrintLine(1, "")
        PrintLine(1, "  WINDOW_TITLES")
        PrintLine(1, "    TITLE : 1,Fenster 1")
        PrintLine(1, "    TITLE : 2,Fenster 2")
        PrintLine(1, "    TITLE : 3,Fenster 3")
        PrintLine(1, "    TITLE : 4,Fenster 4")
        PrintLine(1, "    TITLE : 5,Fenster 5")
        PrintLine(1, "    TITLE : 6,Fenster 6")
        PrintLine(1, "    TITLE : 7,Fenster 7")
        PrintLine(1, "    TITLE : 8,Fenster 8")
        PrintLine(1, "    TITLE : 9,&Designerelemente")
        PrintLine(1, "    TITLE : 10,Designerelement darstellen")
        PrintLine(1, "    TITLE : 11,&Interaktionsfenster")
        PrintLine(1, "    TITLE : 12,&Analoguhr")
        PrintLine(1, "    TITLE : 13,&Digitaluhr")
        PrintLine(1, "  END WINDOW_TITLES")
        PrintLine(1, "")
        PrintLine(1, "  WINDOW_COLORS")
        PrintLine(1, "    COLORS : 1,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 2,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 3,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 4,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 5,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 6,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 7,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 8,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 9,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 10,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 11,RGB(0,255,0),RGB(0,0,0)")
        PrintLine(1, "    COLORS : 12,RGB(0,0,0),RGB(255,255,255)")
        PrintLine(1, "    COLORS : 13,RGB(255,0,0),RGB(0,0,0)")
        PrintLine(1, "  END WINDOW_COLORS")
        PrintLine(1, "")
        PrintLine(1, "  LAYER_STATUS")
        PrintLine(1, "    LAYER : 0,On,Movable,Selectable,Simulation")
        PrintLine(1, "    LAYER : 1,On,Movable,Selectable,Ebene 1")
        PrintLine(1, "    LAYER : 2,On,Movable,Selectable,Ebene 2")
        PrintLine(1, "    LAYER : 3,On,Movable,Selectable,Ebene 3")
        PrintLine(1, "    LAYER : 4,On,Movable,Selectable,Ebene 4")
        PrintLine(1, "    LAYER : 5,On,Movable,Selectable,Ebene 5")
        PrintLine(1, "    LAYER : 6,On,Movable,Selectable,Ebene 6")
        PrintLine(1, "    LAYER : 7,On,Movable,Selectable,Ebene 7")
        PrintLine(1, "    LAYER : 8,On,Movable,Selectable,Ebene 8")
        PrintLine(1, "    LAYER : 9,On,Movable,Selectable,Ebene 9")
        PrintLine(1, "  END LAYER_STATUS")
        PrintLine(1, "")
        PrintLine(1, "  LIST_SELECTION_FORM_POSITION : 408,280,209,180;")
        PrintLine(1, "")
        PrintLine(1, "  ELEMENT_FLOW_STATUS : Off,Off;")
        PrintLine(1, "")
        PrintLine(1, "  DESIGNER_WINDOW: RGB(255,255,255),RGB(255,255,255),RGB(0,0,0),8,400,0,1,WITNESS;")
        PrintLine(1, "")
        ' The display SELECT list gives each declared element its own block, including the
        ' attributes, the function and the file, which carry only a lock setting. The ICON, PART,
        ' NAME and TEXT lines set where the drawings appear on the layout.
        PrintLine(1, "SELECT")
        PrintLine(1, "")

        PrintLine(1, "  BACKDROP")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END BACKDROP")
        PrintLine(1, "")
        PrintLine(1, "  NONE")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END NONE")
        PrintLine(1, "")
        PrintLine(1, "  ROUTE")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END ROUTE")
        PrintLine(1, "")
        PrintLine(1, "  WORLD")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END WORLD")
        PrintLine(1, "")
        PrintLine(1, "  SHIP")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END SHIP")
        PrintLine(1, "")
        PrintLine(1, "  SCRAP")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END SCRAP")
        PrintLine(1, "")
        PrintLine(1, "  ASSEMBLE")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END ASSEMBLE")
        PrintLine(1, "")
        PrintLine(1, "  TIME")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END TIME")
        PrintLine(1, "")

        PrintLine(1, "  Patient")
        PrintLine(1, "")
        PrintLine(1, "  ICON: #0,Symbol,Group,RGB(255,255,255),86,24,128,1,1,0,0;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "  STYLE: Icon,6,86;")
        PrintLine(1, "")
        PrintLine(1, "  END Patient")
        PrintLine(1, "")

        PrintLine(1, "  Warteraum_E_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  PART: #0,Teil Warteschlange,Member,Diag,RGB(0,0,0),RGB(255,255,255),-9,-3,4,65535,232,160,2;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Warteraum_E_Untersuchung")
        PrintLine(1, "")


        PrintLine(1, "  E_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  NAME: #0,Name,Group,-13,RGB(0,0,0),RGB(255,255,255),2,248,104,400,0,Arial,0,0,0,0,0,0,3,2,1,0;")
        PrintLine(1, "  MACHINE ICON: #0,Symbol,Member,RGB(255,255,255),57,248,120,1,1,0,0;")
        PrintLine(1, "  PART: #0,Teil Warteschlange,Member,Up,RGB(0,0,0),RGB(255,255,255),0,8,5,65535,312,120,2;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END E_Untersuchung")
        PrintLine(1, "")

        PrintLine(1, "  Zustand")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Zustand")
        PrintLine(1, "")

        PrintLine(1, "  Station_OP")
        PrintLine(1, "")
        PrintLine(1, "  TEXT: #0,Text,Group,376,272,RGB(0,0,0),RGB(255,255,255),2,-13,400,0,Arial,OP_Station,0,0,0,0,0,0,3,2,1,0;")
        PrintLine(1, "  PART: #0,Teil Warteschlange,Member,Count,RGB(0,0,0),RGB(255,255,255),0,8,2,65535,408,288,2,-16,400,0,WITNESS;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Station_OP")
        PrintLine(1, "")

        PrintLine(1, "  Dringlichkeit")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Dringlichkeit")
        PrintLine(1, "")

        PrintLine(1, "  vwzeit")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END vwzeit")
        PrintLine(1, "")

        PrintLine(1, "  Notaufnahme")
        PrintLine(1, "")
        PrintLine(1, "  NAME: #0,Name,Group,-13,RGB(0,0,0),RGB(255,255,255),2,512,272,400,0,Arial,0,0,0,0,0,0,3,2,1,0;")
        PrintLine(1, "  PART: #0,Teil Warteschlange,Member,Count,RGB(0,0,0),RGB(255,255,255),0,8,4,65535,520,280,2,-16,400,0,WITNESS;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Notaufnahme")
        PrintLine(1, "")

        PrintLine(1, "  Station_Beobachtung")
        PrintLine(1, "")
        PrintLine(1, "  TEXT: #0,Beobachtung,Group,152,272,RGB(0,0,0),RGB(255,255,255),2,-13,400,0,Arial,,0,0,0,0,0,0,3,2,1,0;")
        PrintLine(1, "  TEXT: #0,Text,Group,136,272,RGB(0,0,0),RGB(255,255,255),2,-13,400,0,Arial,Beobachtung,0,0,0,0,0,0,3,2,1,0;")
        PrintLine(1, "  PART: #0,Teil Warteschlange,Member,Count,RGB(0,0,0),RGB(255,255,255),0,8,4,65535,144,288,2,-16,400,0,WITNESS;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Station_Beobachtung")
        PrintLine(1, "")

        PrintLine(1, "  OP")
        PrintLine(1, "")
        PrintLine(1, "  PART: #0,Teil Warteschlange,Member,Left,RGB(0,0,0),RGB(255,255,255),32,0,4,65535,416,392,2;")
        PrintLine(1, "  MACHINE ICON: #0,Symbol,Member,RGB(255,255,255),40,408,352,1,1,0,0;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END OP")
        PrintLine(1, "")

        PrintLine(1, "  N_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END N_Untersuchung")
        PrintLine(1, "")

        PrintLine(1, "  Eintrittszeit")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Eintrittszeit")
        PrintLine(1, "")
        PrintLine(1, "  Anzahl_Patienten")
        PrintLine(1, "")
        PrintLine(1, "  NAME: #0,Name,Group,-13,RGB(0,0,0),RGB(255,255,255),2,104,448,400,0,Arial,0,0,0,0,0,0,3,2,1,0;")
        PrintLine(1, "  VALUES: #0,Wert,Group,-16,400,0,WITNESS,RGB(0,0,0),RGB(255,255,255),5,112,480,0,0,0,1,2")
        PrintLine(1, "                        0,0,0;")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Anzahl_Patienten")
        PrintLine(1, "")
        PrintLine(1, "  Zählen")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Zählen")
        PrintLine(1, "")
        PrintLine(1, "  Ergebnisse")
        PrintLine(1, "")
        PrintLine(1, "  LOCK: Off;")
        PrintLine(1, "")
        PrintLine(1, "  END Ergebnisse")
        PrintLine(1, "")
        PrintLine(1, "END SELECT")
        PrintLine(1, "")
        PrintLine(1, "END DISPLAY")
        PrintLine(1, "")
        ' DETAIL holds each element's behaviour. Database values are concatenated into it through
        ' VB's implicit Double-to-String conversion.
        PrintLine(1, "DETAIL")
        PrintLine(1, "  OPTIONS")
        PrintLine(1, "    BREAKDOWN MODEL: Actual;")
        PrintLine(1, "    REPAIR MODEL: Actual;")
        PrintLine(1, "    LABOR TO UNLOAD : No;")
        PrintLine(1, "    WARMUP PERIOD : 0.00;")
        PrintLine(1, "    OUTPUT INTERVAL : None;")
        PrintLine(1, "    AUTO SIM SAVE : Off,1000.00,Simulation,Keine.sim,999,0,Display,Discard,Keine.sim;")
        PrintLine(1, "    UNBLOCK BASIS : Priority;")
        PrintLine(1, "    MONITOR STEP : undefined;")
        PrintLine(1, "    MIXTURE STEP : undefined;")
        PrintLine(1, "    PLUGIN UPDATE : Off, 1.00;")
        PrintLine(1, "  END OPTIONS")
        PrintLine(1, "")
        PrintLine(1, "SELECT")
        PrintLine(1, "")
        PrintLine(1, "  Patient")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF PART: Patient;")
        PrintLine(1, "  TYPE: Variable attributes;")
        PrintLine(1, "  GROUP NUMBER: 1;")
        PrintLine(1, "  MAXIMUM ARRIVALS: Unlimited;")
        ' Patients arrive every 1440 minutes, that is once a day, starting at minute 480. Group
        ' sizes come from POISSON (5,1).
        PrintLine(1, "  INTER ARRIVAL TIME: 1440.0;")
        PrintLine(1, "  FIRST ARRIVAL AT: 480.0;")
        PrintLine(1, "  LOT SIZE: POISSON (5,1);")
        PrintLine(1, "  OUTPUT RULE: PUSH to Warteraum_E_Untersuchung;")
        PrintLine(1, "  PART ROUTE: None")
        PrintLine(1, "  REPORTING: Yes;")
        PrintLine(1, "  CONTAINS FLUIDS: No;")
        PrintLine(1, "  SHIFT: undefined;")
        PrintLine(1, "  ARRIVAL_PROFILE: No;")
        PrintLine(1, "")
        PrintLine(1, "  END Patient")
        PrintLine(1, "")

        PrintLine(1, "  Warteraum_E_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF BUFFER: Warteraum_E_Untersuchung;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  CAPACITY: 1000;")
        PrintLine(1, "  DELAY MODE : None;")
        PrintLine(1, "  INPUT POSITION: Rear;")
        PrintLine(1, "  OUTPUT SCAN FROM: Front;")
        ' Select First with rear input makes this waiting room first-in, first-out.
        PrintLine(1, "  * Select: First;")
        PrintLine(1, "  ACTIONS, In")
        PrintLine(1, "  Add")
        ' Each patient records the current time in Eintrittszeit on entering the waiting room.
        ' N_Untersuchung later writes TIME minus this value, so the measured stay starts here.
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "Eintrittszeit = TIME")
        PrintLine(1, "  End Actions")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0;")
        PrintLine(1, "")
        PrintLine(1, "  END Warteraum_E_Untersuchung")
        PrintLine(1, "")

        PrintLine(1, "  E_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF MACHINE: E_Untersuchung;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  TYPE: Single;")
        PrintLine(1, "  PRIORITY: Niedrigste;")
        PrintLine(1, "  LABOR:")
        PrintLine(1, "    Cycle: None;")
        PrintLine(1, "  END")
        PrintLine(1, "  DISCRETE LINKS :")
        PrintLine(1, "         Fill: None")
        PrintLine(1, "  END")
        PrintLine(1, "  DISCRETE LINKS :")
        PrintLine(1, "         Empty: None")
        PrintLine(1, "  END")
        ' The first examination's cycle time is copied straight from Dauer_E_Untersuchung. For
        ' example, 20 prints "CYCLE TIME: 20;".
        PrintLine(1, "  CYCLE TIME: " & Dauer_E_Untersuchung & ";")
        PrintLine(1, "  ACTIONS, Finish")
        PrintLine(1, "  Add")
        ' After the first examination, a draw below Verhältnis_E_Untersuchung marks the patient
        ' for surgery with a random urgency from 1 to 6. Otherwise the patient is sent to
        ' observation with urgency 0. A ratio of 30 prints "IF IUNIFORM (0,100,1) < 30".
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "IF IUNIFORM (0,100,1) < " & Verhältnis_E_Untersuchung & " ")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "Zustand = ""OP""")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "Dringlichkeit = IUNIFORM (1,6,1)")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "ELSE")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "Zustand = ""Beobachtung""")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "Dringlichkeit = 0")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "ENDIF")
        ' vwzeit gets the observation period for both outcomes. Station_Beobachtung uses it as the
        ' minimum stay, while Station_OP overwrites it with the entry time.
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "vwzeit = " & Zeitraum)
        PrintLine(1, "  End Actions")
        PrintLine(1, "  INPUT RULE: PULL from Warteraum_E_Untersuchung;")
        ' When a bed is free (Anzahl_Patienten below Anzahl_Betten), surgery cases go to
        ' Station_OP and the others go to Station_Beobachtung. When all beds are taken, surgery
        ' cases go to Notaufnahme and observation cases leave through SHIP. The Zählen () = 0 test
        ' is always true because the function returns 0; the call exists only to raise the
        ' occupancy count at the moment of admission.
        PrintLine(1, "  OUTPUT RULE: IF Zustand = ""OP""")
        ' Anzahl_Betten is printed into the rule, so 50 gives "IF Anzahl_Patienten < 50".
        PrintLine(1, "               " & vbTab & "IF Anzahl_Patienten < " & Anzahl_Betten)
        PrintLine(1, "               " & vbTab & vbTab & "IF Zählen () = 0")
        PrintLine(1, "               " & vbTab & vbTab & vbTab & "PUSH to Station_OP")
        PrintLine(1, "               " & vbTab & vbTab & "ENDIF")
        PrintLine(1, "               " & vbTab & "ELSE ")
        PrintLine(1, "               " & vbTab & vbTab & "PUSH to Notaufnahme")
        PrintLine(1, "               " & vbTab & "ENDIF")
        PrintLine(1, "               ELSE ")
        PrintLine(1, "               " & vbTab & "IF Anzahl_Patienten < " & Anzahl_Betten)
        PrintLine(1, "               " & vbTab & vbTab & "IF Zählen () = 0")
        PrintLine(1, "               " & vbTab & vbTab & vbTab & "PUSH to Station_Beobachtung")
        PrintLine(1, "               " & vbTab & vbTab & "ENDIF")
        PrintLine(1, "               " & vbTab & "ELSE ")
        PrintLine(1, "               " & vbTab & vbTab & "PUSH to SHIP")
        PrintLine(1, "               " & vbTab & "ENDIF")
        PrintLine(1, "               ENDIF;")
        PrintLine(1, "  Output_From: Front;")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0,0;")
        PrintLine(1, "")
        PrintLine(1, "  END E_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  Zustand")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF ATTRIBUTE: Zustand;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "")
        PrintLine(1, "  END Zustand")
        PrintLine(1, "")
        PrintLine(1, "  Station_OP")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF BUFFER: Station_OP;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  CAPACITY: 100;")
        PrintLine(1, "  DELAY MODE : None;")
        PrintLine(1, "  INPUT POSITION: Rear;")
        PrintLine(1, "  OUTPUT SCAN FROM: Front;")
        ' Station_OP releases the patient with the largest (TIME - vwzeit) * Dringlichkeit, which
        ' is waiting time weighted by urgency. For example, 30 minutes at urgency 4 scores 120 and
        ' goes ahead of 100 minutes at urgency 1. This depends on the In action below resetting
        ' vwzeit to the entry time.
        PrintLine(1, "  * Select: Maximum;")
        PrintLine(1, "  * Of: (TIME - vwzeit) * Dringlichkeit;")
        PrintLine(1, "  ACTIONS, In")
        PrintLine(1, "  Add")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "vwzeit = TIME")
        PrintLine(1, "  End Actions")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0;")
        PrintLine(1, "")
        PrintLine(1, "  END Station_OP")
        PrintLine(1, "")
        PrintLine(1, "  Dringlichkeit")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF ATTRIBUTE: Dringlichkeit;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "")
        PrintLine(1, "  END Dringlichkeit")
        PrintLine(1, "")
        PrintLine(1, "  vwzeit")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF ATTRIBUTE: vwzeit;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "")
        PrintLine(1, "  END vwzeit")
        PrintLine(1, "")
        PrintLine(1, "  Notaufnahme")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF BUFFER: Notaufnahme;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  CAPACITY: 10000;")
        ' Notaufnahme holds patients refused for lack of beds for at most 1.0 time unit, then
        ' pushes them to SHIP. Because of this they are never counted and never written to the
        ' results file.
        PrintLine(1, "  DELAY MODE : Max;")
        PrintLine(1, "  * Maximum Time : 1.0;")
        PrintLine(1, "  Exit Rule: PUSH to SHIP;")
        PrintLine(1, "  INPUT POSITION: Rear;")
        PrintLine(1, "  OUTPUT SCAN FROM: Front;")
        PrintLine(1, "  * Select: First;")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0;")
        PrintLine(1, "")
        PrintLine(1, "  END Notaufnahme")
        PrintLine(1, "")
        PrintLine(1, "  Station_Beobachtung")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF BUFFER: Station_Beobachtung;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  CAPACITY: 100;")
        ' Minimum delay mode keeps each patient at least vwzeit minutes, so the value set by the
        ' previous machine decides how long observation lasts.
        PrintLine(1, "  DELAY MODE : Min;")
        PrintLine(1, "  * Minimum Time : vwzeit;")
        PrintLine(1, "  INPUT POSITION: Rear;")
        PrintLine(1, "  OUTPUT SCAN FROM: Front;")
        ' Select Any lets whichever patient has served its minimum time leave, regardless of
        ' arrival order.
        PrintLine(1, "  * Select: Any;")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0;")
        PrintLine(1, "")
        PrintLine(1, "  END Station_Beobachtung")
        PrintLine(1, "")
        PrintLine(1, "  OP")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF MACHINE: OP;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  TYPE: Single;")
        PrintLine(1, "  PRIORITY: Niedrigste;")
        PrintLine(1, "  LABOR:")
        PrintLine(1, "    Cycle: None;")
        PrintLine(1, "  END")
        PrintLine(1, "  DISCRETE LINKS :")
        PrintLine(1, "         Fill: None")
        PrintLine(1, "  END")
        PrintLine(1, "  DISCRETE LINKS :")
        PrintLine(1, "         Empty: None")
        PrintLine(1, "  END")
        ' The OP cycle time is a TNORMAL expression built from half and double Dauer_OP, with 60
        ' and 30 fixed between them. For example, Dauer_OP 120 prints "TNORMAL (60,60,30,240,1)".
        ' Str writes an odd Dauer_OP's half with a decimal point in any culture, as in 60.5.
        PrintLine(1, "  CYCLE TIME: TNORMAL (" & Trim(Str(Dauer_OP / 2)) & ",60,30," & Dauer_OP * 2 & ",1);")
        PrintLine(1, "  INPUT RULE: PULL from Station_OP;")
        PrintLine(1, "  OUTPUT RULE: PUSH to Station_Beobachtung;")
        PrintLine(1, "  ACTIONS, Out")
        PrintLine(1, "  Add")
        ' On leaving surgery the patient gets the post-operative observation time and the Post_OP
        ' state that N_Untersuchung tests. For example, Beobachtung_OP of 2 days prints "vwzeit =
        ' 2880".
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "vwzeit = " & Beobachtung_OP)
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "Zustand = ""Post_OP""")
        PrintLine(1, "  End Actions")
        PrintLine(1, "  Output_From: Front;")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0,0;")
        PrintLine(1, "")
        PrintLine(1, "  END OP")
        PrintLine(1, "")
        PrintLine(1, "  N_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF MACHINE: N_Untersuchung;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  TYPE: Single;")
        PrintLine(1, "  PRIORITY: Niedrigste;")
        PrintLine(1, "  LABOR:")
        PrintLine(1, "    Cycle: None;")
        PrintLine(1, "  END")
        PrintLine(1, "  DISCRETE LINKS :")
        PrintLine(1, "         Fill: None")
        PrintLine(1, "  END")
        PrintLine(1, "  DISCRETE LINKS :")
        PrintLine(1, "         Empty: None")
        PrintLine(1, "  END")
        ' The follow-up examination duration is also written unconverted.
        PrintLine(1, "  CYCLE TIME: " & Dauer_N_Untersuchung & ";")
        PrintLine(1, "  ACTIONS, Finish")
        PrintLine(1, "  Add")
        ' The draw a is stored once and reused by both tests in the non-Post_OP branch. The two
        ' thresholds therefore split a single number into three ranges instead of drawing twice.
        PrintLine(1, "DIM a AS INTEGER")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "IF Zustand = ""Post_OP"" ")
        ' Post-operative patients who draw below Verhältnis_Postop get another observation, whose
        ' length is a NEGEXP draw built from the observation period. All other Post_OP patients
        ' are marked Gesund with vwzeit 0.
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "IF IUNIFORM (0,100,1) < " & Verhältnis_Postop & " ")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "vwzeit = NEGEXP (" & Zeitraum & ",1)")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "ELSE")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "vwzeit = 0")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Zustand = ""Gesund""")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "ENDIF")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "ELSE")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "a = IUNIFORM (0,100,1)")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "IF a < " & Verhältnis_n_BO_OP & " ")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Zustand = ""OP""")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Dringlichkeit = IUNIFORM (1,6,1)")
        ' The upper bound is added in VB before printing, because + binds tighter than &. With 20
        ' and 50 the line prints "ELSEIF a < 70". Draws below 20 go back to surgery, draws from 20
        ' to 69 are discharged, and the rest observe again for the full period.
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "ELSEIF a < " & Verhältnis_n_BO_OP + Verhältnis_n_BO_GE & " ")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "vwzeit = 0")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Zustand = ""Gesund""")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "ELSE")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "vwzeit = " & Zeitraum)
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "ENDIF")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "ENDIF")
        PrintLine(1, "  End Actions")
        PrintLine(1, "  INPUT RULE: PULL from Station_Beobachtung;")
        ' OP patients return to Station_OP without calling Zählen, so their bed stays counted. A
        ' vwzeit of 0 means discharge through SHIP. Any other value sends the patient back to
        ' observation.
        PrintLine(1, "  OUTPUT RULE: IF Zustand = ""OP""")
        PrintLine(1, "               " & vbTab & "PUSH to Station_OP")
        PrintLine(1, "               ELSE ")
        PrintLine(1, "               " & vbTab & "IF vwzeit = 0")
        PrintLine(1, "               " & vbTab & vbTab & "PUSH to SHIP")
        PrintLine(1, "               " & vbTab & "ELSE ")
        PrintLine(1, "               " & vbTab & vbTab & "PUSH to Station_Beobachtung")
        PrintLine(1, "               " & vbTab & "ENDIF")
        PrintLine(1, "               ENDIF;")
        PrintLine(1, "  ACTIONS, Out")
        PrintLine(1, "  Add")
        ' Only discharged patients (vwzeit 0) write their stay TIME - Eintrittszeit to Ergebnisse
        ' and free a bed in the count.
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "IF vwzeit = 0 ")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "WRITE Ergebnisse TIME - Eintrittszeit")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & vbTab & "Anzahl_Patienten = Anzahl_Patienten - 1")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "ENDIF")
        PrintLine(1, "  End Actions")
        PrintLine(1, "  Output_From: Front;")
        PrintLine(1, "  REPORTING: Individual;")
        PrintLine(1, "  SHIFT: undefined,0,0;")
        PrintLine(1, "")
        PrintLine(1, "  END N_Untersuchung")
        PrintLine(1, "")
        PrintLine(1, "  Eintrittszeit")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF ATTRIBUTE: Eintrittszeit;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "")
        PrintLine(1, "  END Eintrittszeit")
        PrintLine(1, "")
        PrintLine(1, "  Anzahl_Patienten")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF VARIABLE: Anzahl_Patienten;")
        PrintLine(1, "  QUANTITY: 1;")
        PrintLine(1, "  REPORTING: Yes;")
        PrintLine(1, "")
        PrintLine(1, "  END Anzahl_Patienten")
        PrintLine(1, "")
        PrintLine(1, "  Zählen")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF FUNCTION: Zählen;")
        PrintLine(1, "  TYPE: Integer;")
        PrintLine(1, "  PARAMETERS: 0")
        PrintLine(1, "  ACTIONS, Execute")
        PrintLine(1, "  Add")
        ' Zählen's only effect is to increment Anzahl_Patienten. Returning 0 lets it sit inside an
        ' IF of the output rules without changing the routing.
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "Anzahl_Patienten = Anzahl_Patienten + 1")
        PrintLine(1, vbTab & vbTab & vbTab & vbTab & "RETURN 0")
        PrintLine(1, "  End Actions")
        PrintLine(1, "")
        PrintLine(1, "  END Zählen")
        PrintLine(1, "")
        PrintLine(1, "  Ergebnisse")
        PrintLine(1, "")
        PrintLine(1, "  NAME OF FILE: Ergebnisse;")
        ' Results go to Ergebnisse.dat, the file Button3 reads back.
        PrintLine(1, "  FILES ACTUAL NAME: Ergebnisse.dat;")
        PrintLine(1, "! TYPE: Write;")
        PrintLine(1, "  EXISTING FILE ACTION: Prompt;")
        PrintLine(1, "")
        PrintLine(1, "  END Ergebnisse")
        PrintLine(1, "")
        PrintLine(1, "END SELECT")
        PrintLine(1, "")
        PrintLine(1, "END DETAIL")
        PrintLine(1, "")

        PrintLine(1, "")
        ' The batch run lasts 86400 minutes, which is 60 days at 1440 per day. The command list
        ' then ends with QUIT.
        PrintLine(1, "BATCH time, 86400 ")
        Print(1, vbCrLf)
        Print(1, "QUIT" & vbCrLf)
        ' Closing flushes the file. Button1 starts the simulator only after this returns.
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Generates the model, then launches the simulator on it. Chr(34) quotes keep a startup folder
    ''' that contains spaces as one argument. Wait = True blocks this form until the simulator
    ''' exits.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Generate_LST()
        Shell("C:\programme\Witness 2004 Release 1\witness.exe " & Chr(34) & Application.StartupPath & "\Krankenhaus.wcl" & Chr(34), AppWinStyle.NormalNoFocus, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens Krankenhaus.mdb from the startup folder, maximised and focused, and waits for the
        ' program to close. Changes take effect at the next Generate_LST, because that method
        ' rereads the table.
        Shell("C:\programme\Microsoft Office\Office\msaccess.exe " & Chr(34) & Application.StartupPath & "\Krankenhaus.mdb" & Chr(34), AppWinStyle.MaximizedFocus, True)
    End Sub

    ''' <summary>
    ''' Reads every stay length from ergebnisse.dat, keeps the sum, smallest and largest, and shows
    ''' them in days. The name matches the model's Ergebnisse.dat because Windows file names ignore
    ''' case.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Summe, Minimum, Maximum, Mittel As Double
        Dim Anzahl As Integer
        Dim Zwischenspeicher As Double

        FileOpen(2, Application.StartupPath & "\ergebnisse.dat", OpenMode.Input)
        Summe = 0.0
        ' The minimum starts very high so the first stay read replaces it. The maximum starts at 0
        ' because each stay is TIME minus an earlier entry time and so is never negative.
        Minimum = 99999999999999999
        Maximum = 0.0
        Anzahl = 0
        Do While Not EOF(2)
            ' Each Input call reads one delimited numeric value, until EOF reports the end of file
            ' 2.
            Input(2, Zwischenspeicher)
            Summe = Summe + Zwischenspeicher
            If Zwischenspeicher < Minimum Then
                Minimum = Zwischenspeicher
            End If
            If Zwischenspeicher > Maximum Then
                Maximum = Zwischenspeicher
            End If
            Anzahl = Anzahl + 1
        Loop

        ' The division is floating point even though Anzahl is an Integer. An empty file gives
        ' 0/0, which yields NaN rather than an exception, and the minimum keeps its starting
        ' value.
        Mittel = Summe / Anzahl

        ' Minutes become days by dividing by 60 and then by 24. For example, 4320 becomes 3.
        Mittel = Mittel / 60 / 24
        Maximum = Maximum / 60 / 24
        Minimum = Minimum / 60 / 24

        ' By the designer positions, TextBox1 sits beside Minimalwert, TextBox2 beside Mittelwert
        ' and TextBox3 beside Maximalwert. CStr formats the values with the current culture.
        TextBox1.Text = CStr(Minimum)
        TextBox2.Text = CStr(Mittel)
        TextBox3.Text = CStr(Maximum)

        FileClose(2)
    End Sub

End Class
