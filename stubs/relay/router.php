<?php
/*
 * Stand-in for the vendor's web servers, run with PHP's built-in server:
 *
 *     php -S 0.0.0.0:80 stubs/relay/router.php
 *
 * It stands in for
 *  - the database relay pages that the client opens through its WebBrowser relay forms:
 *      /phpdev/mysql.php?mode=..&sql=..     vendor master DB (frm08MySQLServer) -> MariaDB `zalvitia_vendor`
 *      /phpdev/onregidb.php?mode=..&sql=..  the chain's register DB (frm09OnRegiDB, URL built from
 *                                           M_CHAIN.CHASVER, so also //phpdev/onregidb.php) -> `zalvitia_regi`
 *        mode=select|insert|update|delete with sql=..., or mode=mline with sql0=..&sql1=..&..&sqlN= (last empty)
 *  - the update server (www.update.example, www.update-vendor.example) and the help/download pages
 *    (pos-docs.example): every other path is a plain file under stubs/www/ (404 when missing).
 *
 * Answer protocol (what the callers in 002_ZALVITIA/src read; lines end in LF, UTF-8):
 *  mysql.php    result set : "col1<>col2<>..." header, then one line per row "v1<>v2<>..." (NULL -> "")
 *               write      : "ＳＱＬ実行完了" (MySQL_OK of mod00MAIN.vb)
 *  onregidb.php result set : header, rows, then a last line "ＳＱＬ実行完了"
 *               write/mline: "ＳＱＬ実行完了"
 *  any failure             : one line "ERROR <errno>: <message>" (never MySQL_OK), no header.
 *  Whether an answer is a result set or a write is decided by what the statement returns, not by
 *  mode (one caller sends an UPDATE with mode=select). "%a%" in the SQL is turned into AND.
 *  mline runs its statements in order inside one transaction; the first failure rolls it back.
 *
 * Settings (environment): ZALVITIA_DB_HOST (default "localhost" = unix socket), ZALVITIA_DB_USER
 * (root), ZALVITIA_DB_PASS (""), ZALVITIA_DB_SOCKET (PHP's default), ZALVITIA_DB_PORT (3306),
 * ZALVITIA_VENDOR_DB (zalvitia_vendor), ZALVITIA_REGI_DB (zalvitia_regi), ZALVITIA_WWW (stubs/www).
 */

const MYSQL_OK = 'ＳＱＬ実行完了';

function relay_env($name, $default)
{
    $v = getenv($name);
    return ($v === false || $v === '') ? $default : $v;
}

function relay_log($line)
{
    // One line per request to the built-in server's stderr, so a run can see what was fetched.
    file_put_contents('php://stderr', '[relay ' . date('H:i:s') . '] ' . $line . "\n");
}

function relay_clip($s, $max)
{
    return strlen($s) <= $max ? $s : substr($s, 0, $max) . '...';
}

/*
 * Decodes the sql value the way the client's URL was encoded. The client concatenates raw SQL into
 * the URL and .NET/Mono's Uri escapes it: space, quotes, <, >, backslash, non-ASCII (as UTF-8) etc.
 * become %XX, a '%' not followed by two hex digits becomes %25, and '+', '&', '=', ''' stay raw.
 * A '%' that is followed by two hex digits is left as it is by Uri (it takes it for an escape), so
 * e.g. LIKE '%abc%' arrives as %ABc%25. Hence: '+' stays '+' (no form decoding); runs of %XX are
 * decoded to bytes, but a byte >= 0x80 that is not part of a valid UTF-8 sequence cannot have come
 * from Uri's escaping of text, so its "%XX" is kept literally.
 */
function relay_decode($s)
{
    return preg_replace_callback('/(?:%[0-9A-Fa-f]{2})+/', function ($m) {
        $tok = $m[0];
        $n = intdiv(strlen($tok), 3);
        $bytes = [];
        for ($i = 0; $i < $n; $i++) {
            $bytes[] = hexdec(substr($tok, $i * 3 + 1, 2));
        }
        $out = '';
        $i = 0;
        while ($i < $n) {
            $b = $bytes[$i];
            if ($b < 0x80) {
                $out .= chr($b);
                $i++;
                continue;
            }
            $len = ($b >= 0xC2 && $b <= 0xDF) ? 2 : (($b >= 0xE0 && $b <= 0xEF) ? 3 : (($b >= 0xF0 && $b <= 0xF4) ? 4 : 0));
            if ($len > 0 && $i + $len <= $n) {
                $seq = '';
                for ($k = 0; $k < $len; $k++) {
                    $seq .= chr($bytes[$i + $k]);
                }
                if (preg_match('//u', $seq) === 1) {   // valid UTF-8 (no mbstring needed)
                    $out .= $seq;
                    $i += $len;
                    continue;
                }
            }
            $out .= substr($tok, $i * 3, 3);   // not text that Uri escaped: keep "%XX" as written
            $i++;
        }
        return $out;
    }, $s);
}

/*
 * Splits the raw query string. The sql values are not split on '&' (SQL may contain '&' and '='):
 * a single statement is everything after the first "sql=", and the statements of mline run from
 * "&sqlI=" to "&sql(I+1)=".
 */
function relay_parse_query($qs)
{
    $mode = '';
    $sqls = [];
    if (preg_match('/(?:^|&)mode=([^&]*)/', $qs, $m)) {
        $mode = strtolower(trim(relay_decode($m[1])));
    }
    if ($mode === 'mline') {
        $i = 0;
        $pos = null;
        if (preg_match('/(?:^|&)sql0=/', $qs, $m, PREG_OFFSET_CAPTURE)) {
            $pos = $m[0][1] + strlen($m[0][0]);
        }
        while ($pos !== null) {
            $next = strpos($qs, '&sql' . ($i + 1) . '=', $pos);
            if ($next === false) {
                $sqls[] = relay_decode(substr($qs, $pos));
                $pos = null;
            } else {
                $sqls[] = relay_decode(substr($qs, $pos, $next - $pos));
                $pos = $next + strlen('&sql' . ($i + 1) . '=');
                $i++;
            }
        }
    } elseif (preg_match('/(?:^|&)sql=/', $qs, $m, PREG_OFFSET_CAPTURE)) {
        $sqls[] = relay_decode(substr($qs, $m[0][1] + strlen($m[0][0])));
    }
    return [$mode, $sqls];
}

function relay_connect($dbname)
{
    mysqli_report(MYSQLI_REPORT_OFF);
    $host = relay_env('ZALVITIA_DB_HOST', 'localhost');
    $user = relay_env('ZALVITIA_DB_USER', 'root');
    $pass = relay_env('ZALVITIA_DB_PASS', '');
    $port = (int)relay_env('ZALVITIA_DB_PORT', '3306');
    $sock = relay_env('ZALVITIA_DB_SOCKET', null);
    $db = mysqli_init();
    if (!@$db->real_connect($host, $user, $pass, $dbname, $port, $sock)) {
        return [null, 'ERROR ' . mysqli_connect_errno() . ': ' . mysqli_connect_error()];
    }
    $db->set_charset('utf8mb4');
    return [$db, null];
}

function relay_fmt_value($v)
{
    return $v === null ? '' : (string)$v;
}

/* Runs one statement. Returns [ok, lines]: a result set gives header + rows, a write gives []. */
function relay_exec($db, $sql)
{
    $sql = str_replace('%a%', 'AND', $sql);
    $res = $db->query($sql);
    if ($res === false) {
        return [false, ['ERROR ' . $db->errno . ': ' . str_replace(["\r", "\n"], ' ', $db->error)]];
    }
    if ($res === true) {
        return [true, []];
    }
    $lines = [];
    $names = [];
    foreach ($res->fetch_fields() as $f) {
        $names[] = $f->name;
    }
    $lines[] = implode('<>', $names);
    while (($row = $res->fetch_row()) !== null) {
        $lines[] = implode('<>', array_map('relay_fmt_value', $row));
    }
    $res->free();
    return [true, $lines];
}

/* $regi: true for onregidb.php (status line after a result set), false for mysql.php. */
function relay_db_page($regi, $qs)
{
    [$mode, $sqls] = relay_parse_query($qs);
    $dbname = $regi ? relay_env('ZALVITIA_REGI_DB', 'zalvitia_regi') : relay_env('ZALVITIA_VENDOR_DB', 'zalvitia_vendor');
    $page = $regi ? 'onregidb' : 'mysql';
    relay_log($page . ' mode=' . $mode . ' ' . relay_clip(implode(' ;; ', $sqls), 600));

    header('Content-Type: text/html; charset=UTF-8');
    header('Cache-Control: no-store');

    $out = [];
    if ($mode === 'mline') {
        $stmts = array_values(array_filter($sqls, function ($s) { return trim($s) !== ''; }));
    } else {
        $stmts = (count($sqls) > 0 && trim($sqls[0]) !== '') ? [$sqls[0]] : [];
    }
    if (!in_array($mode, ['select', 'insert', 'update', 'delete', 'mline'], true)) {
        $out[] = 'ERROR: unknown mode "' . $mode . '"';
    } elseif ($mode !== 'mline' && count($stmts) === 0) {
        $out[] = 'ERROR: no sql';
    } else {
        [$db, $err] = relay_connect($dbname);
        if ($db === null) {
            $out[] = $err;
        } elseif ($mode === 'mline') {
            $db->begin_transaction();
            $failed = false;
            foreach ($stmts as $k => $s) {
                [$ok, $lines] = relay_exec($db, $s);
                if (!$ok) {
                    $db->rollback();
                    $out[] = $lines[0] . ' (sql' . $k . ')';
                    $failed = true;
                    break;
                }
            }
            if (!$failed) {
                if ($db->commit()) {
                    $out[] = MYSQL_OK;
                } else {
                    $out[] = 'ERROR ' . $db->errno . ': ' . $db->error;
                }
            }
        } else {
            [$ok, $lines] = relay_exec($db, $stmts[0]);
            $out = $lines;
            if ($ok && ($regi || count($lines) === 0)) {
                $out[] = MYSQL_OK;
            }
        }
        if ($db !== null) {
            $db->close();
        }
    }
    if (count($out) > 0 && strncmp($out[0], 'ERROR', 5) === 0) {
        relay_log($page . ' -> ' . $out[0]);
    }
    echo implode("\n", $out) . "\n";
}

function relay_static($path)
{
    $root = relay_env('ZALVITIA_WWW', dirname(__DIR__) . '/www');
    $rel = rawurldecode($path);
    $parts = [];
    foreach (explode('/', str_replace('\\', '/', $rel)) as $p) {
        if ($p === '' || $p === '.') {
            continue;
        }
        if ($p === '..') {
            $parts = null;
            break;
        }
        $parts[] = $p;
    }
    $file = $parts === null ? null : $root . '/' . implode('/', $parts);
    if ($file === null || count($parts) === 0 || !is_file($file)) {
        relay_log('GET ' . $path . ' -> 404');
        http_response_code(404);
        header('Content-Type: text/html; charset=UTF-8');
        echo "<html><body><h1>404 Not Found</h1><p>" . htmlspecialchars($path) . "</p></body></html>\n";
        return;
    }
    $types = [
        'htm' => 'text/html', 'html' => 'text/html', 'txt' => 'text/plain', 'pdf' => 'application/pdf',
        'zip' => 'application/zip', 'css' => 'text/css', 'js' => 'application/javascript',
        'png' => 'image/png', 'jpg' => 'image/jpeg', 'jpeg' => 'image/jpeg', 'gif' => 'image/gif',
    ];
    $ext = strtolower(pathinfo($file, PATHINFO_EXTENSION));
    ini_set('default_charset', '');   // claim no charset for plain files (a page may carry its own meta)
    relay_log('GET ' . $path . ' -> 200 (' . filesize($file) . ' bytes)');
    header('Content-Type: ' . ($types[$ext] ?? 'application/octet-stream'));
    header('Content-Length: ' . filesize($file));
    header('Cache-Control: no-store');
    if (($_SERVER['REQUEST_METHOD'] ?? 'GET') !== 'HEAD') {
        readfile($file);
    }
}

$uri = $_SERVER['REQUEST_URI'] ?? '/';
$qpos = strpos($uri, '?');
$path = $qpos === false ? $uri : substr($uri, 0, $qpos);
$qs = $qpos === false ? '' : substr($uri, $qpos + 1);   // raw, as sent (not $_GET: see relay_decode)
$norm = preg_replace('#/+#', '/', '/' . $path);

if (preg_match('#/phpdev/mysql\.php$#i', $norm)) {
    relay_db_page(false, $qs);
} elseif (preg_match('#/phpdev/onregidb\.php$#i', $norm)) {
    relay_db_page(true, $qs);
} else {
    relay_static($norm);
}
return true;
