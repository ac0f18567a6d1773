' Holds the editor form's shared state. It has three public keyword arrays grouped under colour
' names, autocomplete storage, and a set of arrays bounded at 16 for per-slot editors, tab pages,
' change flags, file timestamps and selected text. The constructor builds the designer components
' first, then installs a new frmEditorFind as the find/replace dialog through a member reached by
' the FastColoredTextBox type name. Dispose releases the designer container before handing over to
' the base form. Most scalar flags start False, while initializing and updatecheck start True.
Imports FastColoredTextBoxNS

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim needUpdate As Boolean = False
    Dim TabChanged As Boolean = False
    Dim tbFindChanged As Boolean = False
    ''' <summary>
    ''' A bound of 16 gives 17 entries, indices 0 through 16, the same shape as the other per-slot
    ''' arrays below; each entry is Nothing until a menu is assigned.
    ''' </summary>
    Dim popupMenu(16) As AutocompleteMenu
    ''' <summary>
    ''' One instance-level list rather than one per slot, created empty.
    ''' </summary>
    Dim AutocompleteItems As New List(Of AutocompleteItem)()
    ''' <summary>
    ''' Created empty and public, so other classes can read or fill it; reading it before it is
    ''' filled yields no words.
    ''' </summary>
    Public allkeywords As New List(Of String)()
    ''' <summary>
    ''' Mostly lower-case words, but some entries are mixed case, such as SVK_elastic, T1_edgeswap
    ''' and linear_elastic_B, so any case-sensitive match must use the spelling exactly as stored.
    ''' </summary>
    Public cyankeywords() As String = {"ackerman", "area_square", "areaweed", "attribute", "background",
        "backcolor", "black", "blue", "body_metis", "body", "bodies", "boundary",
        "buck_knot_energy", "carter_energy", "charge_gradient", "circular_arc_length",
        "circular_arc_area", "circle_knot_energy", "circle_willmore", "clear",
        "constraint", "constraints", "constraint_tolerance", "content", "convex",
        "color", "curvature_binormal", "curvature_function", "cyan", "darkgray",
        "dirichlet_area", "density_facet_area", "density_facet_area_u",
        "density_edge_length", "density", "ddd_gamma_sq", "dihedral_hooke",
        "dirichlet", "dirichlet_seek", "dirichlet_elastic",
        "edge", "edges", "edge_area",
        "edge_edge_knot_energy", "edge_knot_energy",
        "edge_knot_energy_normalizer", "edge_min_knot_energy", "edge_length",
        "edge_general_integral", "edge_k_vector_integral", "edge_merge", "edgeswap",
        "edgeweed", "edge_scalar_integral", "edge_tension", "edge_torus_area",
        "edge_vector_integral", "eff_area_sq_mean_curvature", "eigenvalues",
        "energy",
        "facet", "faces", "facet_2form_integral", "facet_2form_sq_integral",
        "facet_area", "facet_area_u", "facet_general_integral",
        "facet_knot_energy", "facet_knot_energy_fix", "facet_merge",
        "facet_scalar_integral", "facet_tension", "facet_torus_volume",
        "facet_vector_integral", "facet_volume", "fix", "fixed", "frontcolor",
        "full_gravity_method",
        "gap_energy", "gauss_curvature_integral", "general_linear_elastic",
        "global", "gravity_constant", "gravity_method", "green",
        "hooke_energy", "hooke2_energy", "hooke3_energy",
        "johndust",
        "keep_macros", "keep_originals", "klein_area", "klein_length", "knot_energy",
        "knot_thickness", "knot_thickness_0", "knot_thickness_p",
        "knot_thickness_p2", "knot_thickness2", "knot_local_thickness",
        "laplacian_mean_curvature", "lightblue", "lightcyan", "lightgray",
        "lightgreen", "lightmagenta", "lightred", "linear_elastic",
        "linear_elastic_B", "local_hooke_energy",
        "magenta", "mean_curvature_integral", "mean_curvature_integral_a",
        "metric_edge_length", "metric_facet_area",
        "neo_hookean", "no_refine", "nonnegative", "nonpositive",
        "normal_sq_mean_curvature", "null_area", "null_length",
        "hessian", "hessian_menu", "hessian_seek", "histogram",
        "kmetis",
        "lagrange", "lanczos", "linear", "longj",
        "new_vertex", "new_edge", "new_facet", "new_body", "notch",
        "parameter", "pop_edge_to_tri", "pop_quad_to_quad", "pop_tri_to_edge",
        "pi", "pos_area_hess", "pressure", "proj_knot_energy",
        "quadratic", "quantity",
        "rawestv", "rawest_vertex_average", "rawv", "raw_vertex_average",
        "red", "refine", "reverse_orientation", "ritz",
        "relaxed_elastic_A", "relaxed_elastic1_A", "relaxed_elastic2_A",
        "relaxed_elastic", "relaxed_elastic1", "relaxed_elastic2",
        "saddle", "scalar_integrand", "simon_knot_energy_normalizer",
        "simplex_k_vector_integral", "simplex_vector_integral",
        "sin_knot_energy", "sobolev", "sobolev_area", "spherical_area",
        "spherical_arc_length", "spherical_arc_area_n", "spherical_arc_area_s",
        "sphere_knot_energy", "spring_constant", "sqcurve_string",
        "sqcurve2_string", "sqcurve3_string", "sqcurve_string_marked",
        "sq_mean_curvature", "sq_gaussian_curv_cyl", "sq_mean_curv_cyl",
        "star_sq_mean_curvature", "star_eff_area_sq_mean_curvature",
        "star_normal_sq_mean_curvature", "star_perp_sq_mean_curvature",
        "star_gauss_curvature", "sq_gauss_curvature", "stokes2d",
        "stokes2d_laplacian", "stress_integral", "string_gravity", "SVK_elastic",
        "T1_edgeswap", "tension", "total_energy", "transparent",
        "true_average_crossings", "true_writhe", "twist",
        "unfix", "uniform_knot_energy", "uniform_knot_energy_normalizer",
        "uniform_knot_normalizer1", "uniform_knot_normalizer2",
        "vector_integrand", "vertex_scalar_integral", "vertex_average",
        "vertex_merge", "vertex", "vertices", "volume",
        "white","writhe", "wrap_vertex", "wulff_energy",
        "yellow"}
    ''' <summary>
    ''' Entries include "#define" and multi-word phrases such as "list attributes", so a consumer
    ''' cannot assume each keyword is a single identifier; "parameter" also appears in the cyan
    ''' array.
    ''' </summary>
    Public bluekeywords() As String = {"abort", "addload", "binary_off_file", "binary_printf",
                                       "breakpoint", "break", "break_after_warning",
                                       "chdir", "close_show", "continue", "count",
                                       "#define", "define", "delete",
                                       "delete_text", "display_text", "dissolve", "do",
                                       "dump", "dump_memlist",
                                       "equiangulate", "eigenprobe", "errprintf", "else", "exec",
                                       "exprint",
                                       "flush_counts", "formula", "for", "foreach", "free_discards",
                                       "function",
                                       "geompipe", "geomview",
                                       "help", "history", "if", "integer",
                                       "list", "list attributes", "list bottominfo",
                                       "list procedures", "list topinfo", "local", "load",
                                       "max", "matrix_inverse", "matrix_multiply", "metis", "min", "move",
                                       "ometis", "ooglfile", "optimize",
                                       "parameter", "pause", "permload", "pop", "postscript", "print", "printf",
                                       "procedure",
                                       "quit",
                                       "read", "real", "rebody", "recalc", "reset_counts",
                                       "renumber_all", "reorder_storage",
                                       "return",
                                       "set", "shell", "show", "show_expr", "showq",
                                       "simplex_to_fe", "sprintf", "subcommand", "system",
                                       "then",
                                       "unset",
                                       "whereami", "while",
                                       "zoom"}
    ''' <summary>
    ''' Like the other two arrays, this is built once with the form, but as a public array its
    ''' elements can still be overwritten by other code.
    ''' </summary>
    Public orangekeywords() As String = {"bond_eigenvalue_print_inx", "bond_eigenvalue_print",
                                         "bond_value_idx", "conj_grad_idx", "constr_adj_idx",
                                         "constraint_matching", "contact_line_formation",
                                         "converg_idx", "convergence_scheme", "convergence_time_print",
                                         "convergence_w_jiggle", "convergence_deep",
                                         "convergence_operation", "convergence_special_operation",
                                         "datafile_head_idx", "dimension_print", "do_art_vel",
                                         "do_dump", "do_dump_interval", "do_dump_inx", "do_name",
                                         "do_dimension",
                                         "edge_length_mean", "edge_length_std", "equiangle_inx",
                                         "error", "error_idx", "extra_man", "extra_man_idx",
                                         "geom_print", "eigenvalue_saddle_op", "eigenvalue_print",
                                         "fill_fraction_inc_run", "find_lt", "fixed_edge_hide",
                                         "get_dimension_limit", "get_facet_normal_vector",
                                         "get_wall_count", "get_wall_orientation",
                                         "interf_bifur", "interf_merge",
                                         "halve_long_edge_inx",
                                         "hessian_idx", "hessian_idx_1", "hessian_M_idx", "hessian_run",
                                         "iteration_step",
                                         "jig_idx", "length_threshold", "length_threshold_max",
                                         "length_threshold_max_old", "limit_reset", "limit_reset_idx",
                                         "M1_eigenvalue_study", "M2_eigenvalue_study",
                                         "mesh_converg_vertex_number", "mesh_converg_edge_length",
                                         "name_idx", "number_iteration",
                                         "output_file_name",
                                         "post_converg",
                                         "refine_special", "resolution_idx",
                                         "saving_png_interval", "saving_png_inx",
                                         "scoutput_update_interval", "scoutput_update_inx",
                                         "script_core_result",
                                         "time_iteration", "time_count", "topo_change",
                                         "topo_change_ind",
                                         "vert_fix", "vert_fix_idx", "vertex_number",
                                         "vert_unfix", "vertex_to_wall_distance",
                                         "vertex_layer_id", "vertex_number_old",
                                         "wall_reorder",
                                         "x_sym_idx", "y_sym_idx", "z_sym_idx",
                                         "x_max_idx", "x_min_idx", "y_max_idx",
                                         "y_min_idx", "z_max_idx", "z_min_idx",
                                         "z_vert_adj_cri"}
    ''' <summary>
    ''' Seventeen Boolean slots, indices 0 to 16, all False when the form is created.
    ''' </summary>
    Public HighlightFlags(16) As Boolean
    ''' <summary>
    ''' CLSCompliant(False) exempts this public field from CLS-compliance checking, since its
    ''' element type is the FastColoredTextBox control; entries are Nothing until a box is stored in
    ''' them.
    ''' </summary>
    <CLSCompliant(False)> Public RichTextEdits(16) As FastColoredTextBox
    ''' <summary>
    ''' Same 0 to 16 index range as RichTextEdits, so index i can address a matching page and
    ''' editor.
    ''' </summary>
    Public TabPages(16) As TabPage

    ''' <summary>
    ''' Point size kept as a Single, starting at 12.
    ''' </summary>
    Dim FontSize As Single = 12
    ''' <summary>
    ''' One flag per slot, all False initially.
    ''' </summary>
    Dim changed(16) As Boolean
    Dim updatecheck As Boolean = True
    Dim updateflag As Boolean = False
    ''' <summary>
    ''' Unassigned entries hold DateTime.MinValue, so comparing an unset slot with a real file time
    ''' always finds the slot older.
    ''' </summary>
    Dim filedate(16) As DateTime
    ''' <summary>
    ''' A second timestamp array of the same 17-slot shape, also DateTime.MinValue until set.
    ''' </summary>
    Dim filedate2(16) As DateTime
    ''' <summary>
    ''' Both counters, this and tc, start at zero.
    ''' </summary>
    Dim counttimes As Integer = 0
    Dim tc As Integer = 0

    ''' <summary>
    ''' True from construction onward until other code clears it.
    ''' </summary>
    Dim initializing As Boolean = True
    ''' <summary>
    ''' Elements are Nothing, not empty strings, until assigned, so string calls on an unset slot
    ''' would fail.
    ''' </summary>
    Dim mySelectedText(16) As String

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before anything else
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Because the member is reached through the type name, it holds one value for the type;
        ' each new frmEditor replaces the previous dialog with its own fresh frmEditorFind.
        FastColoredTextBox.FindReplaceDialog = New frmEditorFind
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call (disposing True); the
        ' Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources, including when
        ' disposing is False.
        MyBase.Dispose(disposing)
    End Sub
End Class
