#!/usr/bin/env bash
# Stand-in for the drivers' time clock, an outside program: it records in asistencias_repartidores
# a driver's check-in for today (entrada) or the check-out of today's open check-in (salida), for
# the user id and branch id given. The program only reads these rows: dispatching a driver
# (FormTiempos) needs today's check-in; collecting the driver's cash (FormConsultaSaldosRepartidor,
# ClassVenta.fnRepartidoresSinSalida) needs the check-out; the staff count (FormPrincipal) counts
# the drivers still in.
#   bash stubs/checador/checador.sh entrada|salida ID_USUARIO [ID_SUCURSAL]    (branch 1 by default)
# The database is reached as the program reaches it: user lannenex on 127.0.0.1 (or $DB_HOST).
set -e
accion="$1"; usuario="$2"; sucursal="${3:-1}"
if [[ ! "$accion" =~ ^(entrada|salida)$ || ! "$usuario" =~ ^[0-9]+$ || ! "$sucursal" =~ ^[0-9]+$ ]]; then
    echo "uso: $0 entrada|salida ID_USUARIO [ID_SUCURSAL]" >&2
    exit 2
fi
sql() { MYSQL_PWD=YOUR_PASSWORD mysql -h "${DB_HOST:-127.0.0.1}" -u lannenex lannenex -N -e "SET @usuario = $usuario, @sucursal = $sucursal; $1"; }

# Today's check-in of the driver at the branch that has no check-out yet.
abierta="id_usuario = @usuario AND id_sucursal = @sucursal AND DATE(fechaalta) = CURDATE() AND status = 1 AND hora_salida IS NULL"
if [ -z "$(sql "SELECT 1 FROM usuario WHERE id_usuario = @usuario AND status = 1;")" ]; then
    echo "$0: no hay un usuario activo $usuario" >&2; exit 1
fi
if [ "$accion" = entrada ]; then
    # id_usuariosucursal is the branch the program keeps for the user (usuario.id_sucursal).
    n=$(sql "INSERT INTO asistencias_repartidores (id_asistencias_repartidores, fechaalta, id_sucursal, id_usuario, id_usuariosucursal, status)
             SELECT (SELECT IFNULL(MAX(id_asistencias_repartidores), 0) + 1 FROM asistencias_repartidores), NOW(), @sucursal, @usuario, u.id_sucursal, 1
             FROM usuario u WHERE u.id_usuario = @usuario AND NOT EXISTS (SELECT 1 FROM asistencias_repartidores WHERE $abierta);
             SELECT ROW_COUNT();")
    if [ "$n" = 1 ]; then echo "entrada del usuario $usuario en la sucursal $sucursal"; else echo "el usuario $usuario ya había checado entrada hoy en la sucursal $sucursal"; fi
else
    n=$(sql "UPDATE asistencias_repartidores SET hora_salida = NOW() WHERE $abierta; SELECT ROW_COUNT();")
    [ "$n" != 0 ] || { echo "$0: el usuario $usuario no checó entrada hoy en la sucursal $sucursal" >&2; exit 1; }
    echo "salida del usuario $usuario en la sucursal $sucursal"
fi
