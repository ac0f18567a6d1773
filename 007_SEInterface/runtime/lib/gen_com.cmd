// gen_com.cmd - general commands: go_vug is one vertex averaging, equiangulation and
// iteration ("go_vug", "go_vug 5" or "{go_vug}65").

go_vug := { V; u; g }
